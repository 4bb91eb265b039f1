' Holds one record as plain text: a 事業コード, a 分類コード, a 年度, twelve 区分 values, one hundred 項目 values
' and three update fields. Every value sits in a private String field reached through its own pair
' of Overridable get and set methods. 分類コード, 更新年月日 and 更新時刻 are exposed as Int32 and converted to
' and from text on each call. The constructor runs CLEAR, so a new instance starts with "" and "0"
' rather than Nothing. Clone gives a member-by-member copy, and getvalue lets a caller read a 項目
' value by a key string such as "項目１" instead of calling the numbered getter.
Namespace 単価取得ロジック.eo

    '''	<summary>
    ''' 条件情報テーブル
    ''' </summary>
    Public Class EOFZJigyoYokenJohou
        Implements ICloneable

        ''' <summary>
        ''' Every field is declared as String, even those whose accessors take and return Int32; the
        ''' numeric ones (分類コード, 更新年月日, 更新時刻) hold the decimal text of the last value set. Strings
        ''' cannot be changed in place, so the shallow MemberwiseClone in Clone still gives a copy
        ''' whose later set calls leave the original untouched.
        ''' </summary>
        Private KEY_事業コード As String
        ''' <summary>
        ''' Written only by set分類コード, which turns its Int32 argument into text. After construction
        ''' it holds "0", and afterwards the decimal form of the last value passed; get分類コード parses
        ''' it back.
        ''' </summary>
        Private KEY_分類コード As String
        ''' <summary>
        ''' Kept as text with no format check; set年度 stores whatever string it is given, including
        ''' Nothing.
        ''' </summary>
        Private KEY_年度 As String
        ''' <summary>
        ''' The twelve 区分 fields from here to 区分１２ are plain text slots with one getter and one
        ''' setter each. getvalue maps no key to them, so they are read only through their named
        ''' getters.
        ''' </summary>
        Private KEY_区分０１ As String
        Private KEY_区分０２ As String
        Private KEY_区分０３ As String
        Private KEY_区分０４ As String
        Private KEY_区分０５ As String
        Private KEY_区分０６ As String
        Private KEY_区分０７ As String
        Private KEY_区分０８ As String
        Private KEY_区分０９ As String
        Private KEY_区分１０ As String
        Private KEY_区分１１ As String
        Private KEY_区分１２ As String
        ''' <summary>
        ''' The one hundred 項目 fields from here to 項目１００ are the ones getvalue can look up by key.
        ''' The field names are zero-padded to two digits for 1 to 9 (項目０１), while the getvalue keys
        ''' are not (項目１).
        ''' </summary>
        Private KEY_項目０１ As String
        Private KEY_項目０２ As String
        Private KEY_項目０３ As String
        Private KEY_項目０４ As String
        Private KEY_項目０５ As String
        Private KEY_項目０６ As String
        Private KEY_項目０７ As String
        Private KEY_項目０８ As String
        Private KEY_項目０９ As String
        Private KEY_項目１０ As String
        Private KEY_項目１１ As String
        Private KEY_項目１２ As String
        Private KEY_項目１３ As String
        Private KEY_項目１４ As String
        Private KEY_項目１５ As String
        Private KEY_項目１６ As String
        Private KEY_項目１７ As String
        Private KEY_項目１８ As String
        Private KEY_項目１９ As String
        Private KEY_項目２０ As String
        Private KEY_項目２１ As String
        Private KEY_項目２２ As String
        Private KEY_項目２３ As String
        Private KEY_項目２４ As String
        Private KEY_項目２５ As String
        Private KEY_項目２６ As String
        Private KEY_項目２７ As String
        Private KEY_項目２８ As String
        Private KEY_項目２９ As String
        Private KEY_項目３０ As String
        Private KEY_項目３１ As String
        Private KEY_項目３２ As String
        Private KEY_項目３３ As String
        Private KEY_項目３４ As String
        Private KEY_項目３５ As String
        Private KEY_項目３６ As String
        Private KEY_項目３７ As String
        Private KEY_項目３８ As String
        Private KEY_項目３９ As String
        Private KEY_項目４０ As String
        Private KEY_項目４１ As String
        Private KEY_項目４２ As String
        Private KEY_項目４３ As String
        Private KEY_項目４４ As String
        Private KEY_項目４５ As String
        Private KEY_項目４６ As String
        Private KEY_項目４７ As String
        Private KEY_項目４８ As String
        Private KEY_項目４９ As String
        Private KEY_項目５０ As String
        Private KEY_項目５１ As String
        Private KEY_項目５２ As String
        Private KEY_項目５３ As String
        Private KEY_項目５４ As String
        Private KEY_項目５５ As String
        Private KEY_項目５６ As String
        Private KEY_項目５７ As String
        Private KEY_項目５８ As String
        Private KEY_項目５９ As String
        Private KEY_項目６０ As String
        Private KEY_項目６１ As String
        Private KEY_項目６２ As String
        Private KEY_項目６３ As String
        Private KEY_項目６４ As String
        Private KEY_項目６５ As String
        Private KEY_項目６６ As String
        Private KEY_項目６７ As String
        Private KEY_項目６８ As String
        Private KEY_項目６９ As String
        Private KEY_項目７０ As String
        Private KEY_項目７１ As String
        Private KEY_項目７２ As String
        Private KEY_項目７３ As String
        Private KEY_項目７４ As String
        Private KEY_項目７５ As String
        Private KEY_項目７６ As String
        Private KEY_項目７７ As String
        Private KEY_項目７８ As String
        Private KEY_項目７９ As String
        Private KEY_項目８０ As String
        Private KEY_項目８１ As String
        Private KEY_項目８２ As String
        Private KEY_項目８３ As String
        Private KEY_項目８４ As String
        Private KEY_項目８５ As String
        Private KEY_項目８６ As String
        Private KEY_項目８７ As String
        Private KEY_項目８８ As String
        Private KEY_項目８９ As String
        Private KEY_項目９０ As String
        Private KEY_項目９１ As String
        Private KEY_項目９２ As String
        Private KEY_項目９３ As String
        Private KEY_項目９４ As String
        Private KEY_項目９５ As String
        Private KEY_項目９６ As String
        Private KEY_項目９７ As String
        Private KEY_項目９８ As String
        Private KEY_項目９９ As String
        Private KEY_項目１００ As String
        ''' <summary>
        ''' 更新年月日 and 更新時刻 are held as text like 分類コード and parsed on each get; 更新者職員番号 stays a plain
        ''' String.
        ''' </summary>
        Private KEY_更新年月日 As String
        Private KEY_更新時刻 As String
        Private KEY_更新者職員番号 As String

        ''' <summary>
        ''' Running CLEAR here leaves no field as Nothing on a new instance, so the string getters
        ''' return "" and the numeric getters parse "0" to 0 without reaching their exception path.
        ''' </summary>
        Sub New()

            ' CLEAR calls the Overridable setters. In a derived class that overrides one of them,
            ' the override therefore runs during this base constructor, before the derived
            ' constructor's own body has set any of its fields.
            CLEAR()

        End Sub
        ''' <summary>
        ''' Returns a shallow copy made by Object.MemberwiseClone: each field of the new object
        ''' refers to the same string as the original. Setting a value on either object replaces
        ''' only that object's reference, so the other is not affected. The copy runs neither the
        ''' constructor nor CLEAR, so it keeps exactly the values present at the time of the call.
        ''' </summary>
        Public Function Clone() As EOFZJigyoYokenJohou

            ' DirectCast suffices because MemberwiseClone returns an object of the runtime type of
            ' Me, which is this class or one derived from it.
            Return DirectCast(Me.MemberwiseClone, EOFZJigyoYokenJohou)

        End Function
        ''' <summary>
        ''' Private implementation of ICloneable.Clone. A caller holding the object as ICloneable
        ''' gets the same copy as the public typed Clone, but typed as Object, which must be cast
        ''' back.
        ''' </summary>
        Private Function System_ICloneable_Clone() As Object Implements ICloneable.Clone

            ' Me.Clone resolves to the public typed Clone above, so both entry points share one
            ' copy routine.
            Return Me.Clone

        End Function
        ''' <summary>
        ''' Resets every field to its starting value through the setters rather than by assigning
        ''' the fields, so any override of a setter also sees the reset. String values become "" and
        ''' the three Int32-backed values become the text "0". Being Public, it can be run on an
        ''' existing instance to reuse it for another record.
        ''' </summary>
        Public Sub CLEAR()

            '項目の初期値設定

            set事業コード("")
            ' Passing CType(0, Int32) rather than "" stores the text "0", so get分類コード returns 0
            ' from a successful parse.
            set分類コード(CType(0, System.Int32))
            ' The cleared state of 年度 is the empty string, not Nothing, so a check for Nothing
            ' will not detect a cleared instance.
            set年度("")
            ' All twelve 区分 values are cleared in order from 01 to 12. A field added to the class
            ' needs a matching line in CLEAR, or it starts as Nothing.
            set区分０１("")
            set区分０２("")
            set区分０３("")
            set区分０４("")
            set区分０５("")
            set区分０６("")
            set区分０７("")
            set区分０８("")
            set区分０９("")
            set区分１０("")
            set区分１１("")
            set区分１２("")
            ' The one hundred 項目 setters follow in numeric order. Each resets its slot to "", so
            ' getvalue returns "" for every valid key on a cleared instance.
            set項目０１("")
            set項目０２("")
            set項目０３("")
            set項目０４("")
            set項目０５("")
            set項目０６("")
            set項目０７("")
            set項目０８("")
            set項目０９("")
            set項目１０("")
            set項目１１("")
            set項目１２("")
            set項目１３("")
            set項目１４("")
            set項目１５("")
            set項目１６("")
            set項目１７("")
            set項目１８("")
            set項目１９("")
            set項目２０("")
            set項目２１("")
            set項目２２("")
            set項目２３("")
            set項目２４("")
            set項目２５("")
            set項目２６("")
            set項目２７("")
            set項目２８("")
            set項目２９("")
            set項目３０("")
            set項目３１("")
            set項目３２("")
            set項目３３("")
            set項目３４("")
            set項目３５("")
            set項目３６("")
            set項目３７("")
            set項目３８("")
            set項目３９("")
            set項目４０("")
            set項目４１("")
            set項目４２("")
            set項目４３("")
            set項目４４("")
            set項目４５("")
            set項目４６("")
            set項目４７("")
            set項目４８("")
            set項目４９("")
            set項目５０("")
            set項目５１("")
            set項目５２("")
            set項目５３("")
            set項目５４("")
            set項目５５("")
            set項目５６("")
            set項目５７("")
            set項目５８("")
            set項目５９("")
            set項目６０("")
            set項目６１("")
            set項目６２("")
            set項目６３("")
            set項目６４("")
            set項目６５("")
            set項目６６("")
            set項目６７("")
            set項目６８("")
            set項目６９("")
            set項目７０("")
            set項目７１("")
            set項目７２("")
            set項目７３("")
            set項目７４("")
            set項目７５("")
            set項目７６("")
            set項目７７("")
            set項目７８("")
            set項目７９("")
            set項目８０("")
            set項目８１("")
            set項目８２("")
            set項目８３("")
            set項目８４("")
            set項目８５("")
            set項目８６("")
            set項目８７("")
            set項目８８("")
            set項目８９("")
            set項目９０("")
            set項目９１("")
            set項目９２("")
            set項目９３("")
            set項目９４("")
            set項目９５("")
            set項目９６("")
            set項目９７("")
            set項目９８("")
            set項目９９("")
            ' Last of the 項目 resets; 項目１００ is also the highest key getvalue accepts.
            set項目１００("")
            ' 更新年月日 and 更新時刻 are reset through their Int32 setters, so each field holds "0" and
            ' parses back to 0.
            set更新年月日(CType(0, System.Int32))
            set更新時刻(CType(0, System.Int32))
            ' 更新者職員番号 is plain text, cleared to "" like the other string values.
            set更新者職員番号("")

        End Sub

        '------------------------------
        ' 項目のゲッター、セッター
        '------------------------------

        ''' <summary>
        ''' 事業コードを取得します。
        ''' </summary>
        ''' <returns>事業コード</returns>
        Public Overridable Function get事業コード() As System.String

            ' Returns the stored reference unchanged: "" after CLEAR, or whatever the last
            ' set事業コード call passed, including Nothing.
            Return KEY_事業コード

        End Function

        ''' <summary>
        ''' 事業コードを設定します。
        ''' </summary>
        ''' <param name="pVal">事業コード</param>
        Public Overridable Sub set事業コード(ByVal pVal As System.String)

            ' No trimming, length check or null check is done; the value is stored as given.
            KEY_事業コード = pVal

        End Sub

        ''' <summary>
        ''' 分類コードを取得します。
        ''' </summary>
        ''' <returns>分類コード</returns>
        Public Overridable Function get分類コード() As System.Int32

            ' revalue starts at 0, the Int32 default, and that is what is returned when the parse
            ' below fails.
            Dim revalue As System.Int32
            ' Int32.Parse throws on Nothing, on text that is not a whole number and on values
            ' outside the Int32 range. The empty Catch swallows all of these, so the method does
            ' not throw and yields 0 instead.
            Try
                ' Example: after set分類コード(37) the field holds "37", the parse succeeds and the
                ' method returns 37. After CLEAR it holds "0" and returns 0, which cannot be told
                ' apart from a failed parse.
                revalue = System.Int32.Parse(KEY_分類コード)
            Catch ex As Exception
            End Try
            ' Returns either the parsed number or the 0 left in revalue.
            Return revalue

        End Function

        ''' <summary>
        ''' 分類コードを設定します。
        ''' </summary>
        ''' <param name="pVal">分類コード</param>
        Public Overridable Sub set分類コード(ByVal pVal As System.Int32)

            ' CType from Int32 to String writes the plain decimal form: 37 becomes "37" and -5
            ' becomes "-5", and get分類コード parses each back to the same number.
            KEY_分類コード = CType(pVal, System.String)

        End Sub

        ''' <summary>
        ''' 年度を取得します。
        ''' </summary>
        ''' <returns>年度</returns>
        Public Overridable Function get年度() As System.String

            ' Returns the text as stored; unlike 分類コード, 年度 has no numeric conversion.
            Return KEY_年度

        End Function

        ''' <summary>
        ''' 年度を設定します。
        ''' </summary>
        ''' <param name="pVal">年度</param>
        Public Overridable Sub set年度(ByVal pVal As System.String)

            ' Stored without validation; any string, including "" or Nothing, is accepted.
            KEY_年度 = pVal

        End Sub

        ''' <summary>
        ''' 区分０１を取得します。
        ''' </summary>
        ''' <returns>区分０１</returns>
        Public Overridable Function get区分０１() As System.String

            ' Each 区分 getter returns its own field directly; these values are not reachable
            ' through getvalue.
            Return KEY_区分０１

        End Function

        ''' <summary>
        ''' 区分０１を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０１</param>
        Public Overridable Sub set区分０１(ByVal pVal As System.String)

            ' Each 区分 setter overwrites only its own field; CLEAR also goes through these setters,
            ' so an override here also runs during a reset.
            KEY_区分０１ = pVal

        End Sub

        ''' <summary>
        ''' 区分０２を取得します。
        ''' </summary>
        ''' <returns>区分０２</returns>
        Public Overridable Function get区分０２() As System.String

            Return KEY_区分０２

        End Function

        ''' <summary>
        ''' 区分０２を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０２</param>
        Public Overridable Sub set区分０２(ByVal pVal As System.String)

            KEY_区分０２ = pVal

        End Sub

        ''' <summary>
        ''' 区分０３を取得します。
        ''' </summary>
        ''' <returns>区分０３</returns>
        Public Overridable Function get区分０３() As System.String

            Return KEY_区分０３

        End Function

        ''' <summary>
        ''' 区分０３を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０３</param>
        Public Overridable Sub set区分０３(ByVal pVal As System.String)

            KEY_区分０３ = pVal

        End Sub

        ''' <summary>
        ''' 区分０４を取得します。
        ''' </summary>
        ''' <returns>区分０４</returns>
        Public Overridable Function get区分０４() As System.String

            Return KEY_区分０４

        End Function

        ''' <summary>
        ''' 区分０４を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０４</param>
        Public Overridable Sub set区分０４(ByVal pVal As System.String)

            KEY_区分０４ = pVal

        End Sub

        ''' <summary>
        ''' 区分０５を取得します。
        ''' </summary>
        ''' <returns>区分０５</returns>
        Public Overridable Function get区分０５() As System.String

            Return KEY_区分０５

        End Function

        ''' <summary>
        ''' 区分０５を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０５</param>
        Public Overridable Sub set区分０５(ByVal pVal As System.String)

            KEY_区分０５ = pVal

        End Sub

        ''' <summary>
        ''' 区分０６を取得します。
        ''' </summary>
        ''' <returns>区分０６</returns>
        Public Overridable Function get区分０６() As System.String

            Return KEY_区分０６

        End Function

        ''' <summary>
        ''' 区分０６を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０６</param>
        Public Overridable Sub set区分０６(ByVal pVal As System.String)

            KEY_区分０６ = pVal

        End Sub

        ''' <summary>
        ''' 区分０７を取得します。
        ''' </summary>
        ''' <returns>区分０７</returns>
        Public Overridable Function get区分０７() As System.String

            Return KEY_区分０７

        End Function

        ''' <summary>
        ''' 区分０７を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０７</param>
        Public Overridable Sub set区分０７(ByVal pVal As System.String)

            KEY_区分０７ = pVal

        End Sub

        ''' <summary>
        ''' 区分０８を取得します。
        ''' </summary>
        ''' <returns>区分０８</returns>
        Public Overridable Function get区分０８() As System.String

            Return KEY_区分０８

        End Function

        ''' <summary>
        ''' 区分０８を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０８</param>
        Public Overridable Sub set区分０８(ByVal pVal As System.String)

            KEY_区分０８ = pVal

        End Sub

        ''' <summary>
        ''' 区分０９を取得します。
        ''' </summary>
        ''' <returns>区分０９</returns>
        Public Overridable Function get区分０９() As System.String

            Return KEY_区分０９

        End Function

        ''' <summary>
        ''' 区分０９を設定します。
        ''' </summary>
        ''' <param name="pVal">区分０９</param>
        Public Overridable Sub set区分０９(ByVal pVal As System.String)

            KEY_区分０９ = pVal

        End Sub

        ''' <summary>
        ''' 区分１０を取得します。
        ''' </summary>
        ''' <returns>区分１０</returns>
        Public Overridable Function get区分１０() As System.String

            Return KEY_区分１０

        End Function

        ''' <summary>
        ''' 区分１０を設定します。
        ''' </summary>
        ''' <param name="pVal">区分１０</param>
        Public Overridable Sub set区分１０(ByVal pVal As System.String)

            KEY_区分１０ = pVal

        End Sub

        ''' <summary>
        ''' 区分１１を取得します。
        ''' </summary>
        ''' <returns>区分１１</returns>
        Public Overridable Function get区分１１() As System.String

            Return KEY_区分１１

        End Function

        ''' <summary>
        ''' 区分１１を設定します。
        ''' </summary>
        ''' <param name="pVal">区分１１</param>
        Public Overridable Sub set区分１１(ByVal pVal As System.String)

            KEY_区分１１ = pVal

        End Sub

        ''' <summary>
        ''' 区分１２を取得します。
        ''' </summary>
        ''' <returns>区分１２</returns>
        Public Overridable Function get区分１２() As System.String

            ' 区分１２ is the last of the twelve 区分 slots, all of which CLEAR resets to "".
            Return KEY_区分１２

        End Function

        ''' <summary>
        ''' 区分１２を設定します。
        ''' </summary>
        ''' <param name="pVal">区分１２</param>
        Public Overridable Sub set区分１２(ByVal pVal As System.String)

            KEY_区分１２ = pVal

        End Sub

        ''' <summary>
        ''' 項目０１を取得します。
        ''' </summary>
        ''' <returns>項目０１</returns>
        Public Overridable Function get項目０１() As System.String

            ' getvalue calls this getter for the key "項目１", written with a full-width digit and no
            ' leading zero, even though the field and method names use ０１.
            Return KEY_項目０１

        End Function

        ''' <summary>
        ''' 項目０１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０１</param>
        Public Overridable Sub set項目０１(ByVal pVal As System.String)

            ' Setting 項目０１ changes what getvalue returns for the key "項目１"; the value is stored as
            ' given, with no check.
            KEY_項目０１ = pVal

        End Sub

        ''' <summary>
        ''' 項目０２を取得します。
        ''' </summary>
        ''' <returns>項目０２</returns>
        Public Overridable Function get項目０２() As System.String

            ' getvalue calls this for the key "項目２".
            Return KEY_項目０２

        End Function

        ''' <summary>
        ''' 項目０２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０２</param>
        Public Overridable Sub set項目０２(ByVal pVal As System.String)

            KEY_項目０２ = pVal

        End Sub

        ''' <summary>
        ''' 項目０３を取得します。
        ''' </summary>
        ''' <returns>項目０３</returns>
        Public Overridable Function get項目０３() As System.String

            ' getvalue calls this for the key "項目３".
            Return KEY_項目０３

        End Function

        ''' <summary>
        ''' 項目０３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０３</param>
        Public Overridable Sub set項目０３(ByVal pVal As System.String)

            KEY_項目０３ = pVal

        End Sub

        ''' <summary>
        ''' 項目０４を取得します。
        ''' </summary>
        ''' <returns>項目０４</returns>
        Public Overridable Function get項目０４() As System.String

            ' getvalue calls this for the key "項目４".
            Return KEY_項目０４

        End Function

        ''' <summary>
        ''' 項目０４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０４</param>
        Public Overridable Sub set項目０４(ByVal pVal As System.String)

            KEY_項目０４ = pVal

        End Sub

        ''' <summary>
        ''' 項目０５を取得します。
        ''' </summary>
        ''' <returns>項目０５</returns>
        Public Overridable Function get項目０５() As System.String

            ' getvalue calls this for the key "項目５".
            Return KEY_項目０５

        End Function

        ''' <summary>
        ''' 項目０５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０５</param>
        Public Overridable Sub set項目０５(ByVal pVal As System.String)

            KEY_項目０５ = pVal

        End Sub

        ''' <summary>
        ''' 項目０６を取得します。
        ''' </summary>
        ''' <returns>項目０６</returns>
        Public Overridable Function get項目０６() As System.String

            ' getvalue calls this for the key "項目６".
            Return KEY_項目０６

        End Function

        ''' <summary>
        ''' 項目０６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０６</param>
        Public Overridable Sub set項目０６(ByVal pVal As System.String)

            KEY_項目０６ = pVal

        End Sub

        ''' <summary>
        ''' 項目０７を取得します。
        ''' </summary>
        ''' <returns>項目０７</returns>
        Public Overridable Function get項目０７() As System.String

            ' getvalue calls this for the key "項目７".
            Return KEY_項目０７

        End Function

        ''' <summary>
        ''' 項目０７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０７</param>
        Public Overridable Sub set項目０７(ByVal pVal As System.String)

            KEY_項目０７ = pVal

        End Sub

        ''' <summary>
        ''' 項目０８を取得します。
        ''' </summary>
        ''' <returns>項目０８</returns>
        Public Overridable Function get項目０８() As System.String

            ' getvalue calls this for the key "項目８".
            Return KEY_項目０８

        End Function

        ''' <summary>
        ''' 項目０８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０８</param>
        Public Overridable Sub set項目０８(ByVal pVal As System.String)

            KEY_項目０８ = pVal

        End Sub

        ''' <summary>
        ''' 項目０９を取得します。
        ''' </summary>
        ''' <returns>項目０９</returns>
        Public Overridable Function get項目０９() As System.String

            ' getvalue calls this for the key "項目９", the last key without a two-digit number.
            Return KEY_項目０９

        End Function

        ''' <summary>
        ''' 項目０９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目０９</param>
        Public Overridable Sub set項目０９(ByVal pVal As System.String)

            KEY_項目０９ = pVal

        End Sub

        ''' <summary>
        ''' 項目１０を取得します。
        ''' </summary>
        ''' <returns>項目１０</returns>
        Public Overridable Function get項目１０() As System.String

            ' getvalue calls this for the key "項目１０"; from here on the key digits match the method
            ' name.
            Return KEY_項目１０

        End Function

        ''' <summary>
        ''' 項目１０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１０</param>
        Public Overridable Sub set項目１０(ByVal pVal As System.String)

            KEY_項目１０ = pVal

        End Sub

        ''' <summary>
        ''' 項目１１を取得します。
        ''' </summary>
        ''' <returns>項目１１</returns>
        Public Overridable Function get項目１１() As System.String

            ' getvalue calls this for the key "項目１１".
            Return KEY_項目１１

        End Function

        ''' <summary>
        ''' 項目１１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１１</param>
        Public Overridable Sub set項目１１(ByVal pVal As System.String)

            KEY_項目１１ = pVal

        End Sub

        ''' <summary>
        ''' 項目１２を取得します。
        ''' </summary>
        ''' <returns>項目１２</returns>
        Public Overridable Function get項目１２() As System.String

            ' getvalue calls this for the key "項目１２".
            Return KEY_項目１２

        End Function

        ''' <summary>
        ''' 項目１２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１２</param>
        Public Overridable Sub set項目１２(ByVal pVal As System.String)

            KEY_項目１２ = pVal

        End Sub

        ''' <summary>
        ''' 項目１３を取得します。
        ''' </summary>
        ''' <returns>項目１３</returns>
        Public Overridable Function get項目１３() As System.String

            ' getvalue calls this for the key "項目１３".
            Return KEY_項目１３

        End Function

        ''' <summary>
        ''' 項目１３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１３</param>
        Public Overridable Sub set項目１３(ByVal pVal As System.String)

            KEY_項目１３ = pVal

        End Sub

        ''' <summary>
        ''' 項目１４を取得します。
        ''' </summary>
        ''' <returns>項目１４</returns>
        Public Overridable Function get項目１４() As System.String

            ' getvalue calls this for the key "項目１４".
            Return KEY_項目１４

        End Function

        ''' <summary>
        ''' 項目１４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１４</param>
        Public Overridable Sub set項目１４(ByVal pVal As System.String)

            KEY_項目１４ = pVal

        End Sub

        ''' <summary>
        ''' 項目１５を取得します。
        ''' </summary>
        ''' <returns>項目１５</returns>
        Public Overridable Function get項目１５() As System.String

            ' getvalue calls this for the key "項目１５".
            Return KEY_項目１５

        End Function

        ''' <summary>
        ''' 項目１５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１５</param>
        Public Overridable Sub set項目１５(ByVal pVal As System.String)

            KEY_項目１５ = pVal

        End Sub

        ''' <summary>
        ''' 項目１６を取得します。
        ''' </summary>
        ''' <returns>項目１６</returns>
        Public Overridable Function get項目１６() As System.String

            ' getvalue calls this for the key "項目１６".
            Return KEY_項目１６

        End Function

        ''' <summary>
        ''' 項目１６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１６</param>
        Public Overridable Sub set項目１６(ByVal pVal As System.String)

            KEY_項目１６ = pVal

        End Sub

        ''' <summary>
        ''' 項目１７を取得します。
        ''' </summary>
        ''' <returns>項目１７</returns>
        Public Overridable Function get項目１７() As System.String

            ' getvalue calls this for the key "項目１７".
            Return KEY_項目１７

        End Function

        ''' <summary>
        ''' 項目１７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１７</param>
        Public Overridable Sub set項目１７(ByVal pVal As System.String)

            KEY_項目１７ = pVal

        End Sub

        ''' <summary>
        ''' 項目１８を取得します。
        ''' </summary>
        ''' <returns>項目１８</returns>
        Public Overridable Function get項目１８() As System.String

            ' getvalue calls this for the key "項目１８".
            Return KEY_項目１８

        End Function

        ''' <summary>
        ''' 項目１８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１８</param>
        Public Overridable Sub set項目１８(ByVal pVal As System.String)

            KEY_項目１８ = pVal

        End Sub

        ''' <summary>
        ''' 項目１９を取得します。
        ''' </summary>
        ''' <returns>項目１９</returns>
        Public Overridable Function get項目１９() As System.String

            ' getvalue calls this for the key "項目１９".
            Return KEY_項目１９

        End Function

        ''' <summary>
        ''' 項目１９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１９</param>
        Public Overridable Sub set項目１９(ByVal pVal As System.String)

            KEY_項目１９ = pVal

        End Sub

        ''' <summary>
        ''' 項目２０を取得します。
        ''' </summary>
        ''' <returns>項目２０</returns>
        Public Overridable Function get項目２０() As System.String

            ' getvalue calls this for the key "項目２０".
            Return KEY_項目２０

        End Function

        ''' <summary>
        ''' 項目２０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２０</param>
        Public Overridable Sub set項目２０(ByVal pVal As System.String)

            KEY_項目２０ = pVal

        End Sub

        ''' <summary>
        ''' 項目２１を取得します。
        ''' </summary>
        ''' <returns>項目２１</returns>
        Public Overridable Function get項目２１() As System.String

            ' getvalue calls this for the key "項目２１".
            Return KEY_項目２１

        End Function

        ''' <summary>
        ''' 項目２１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２１</param>
        Public Overridable Sub set項目２１(ByVal pVal As System.String)

            KEY_項目２１ = pVal

        End Sub

        ''' <summary>
        ''' 項目２２を取得します。
        ''' </summary>
        ''' <returns>項目２２</returns>
        Public Overridable Function get項目２２() As System.String

            ' getvalue calls this for the key "項目２２".
            Return KEY_項目２２

        End Function

        ''' <summary>
        ''' 項目２２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２２</param>
        Public Overridable Sub set項目２２(ByVal pVal As System.String)

            KEY_項目２２ = pVal

        End Sub

        ''' <summary>
        ''' 項目２３を取得します。
        ''' </summary>
        ''' <returns>項目２３</returns>
        Public Overridable Function get項目２３() As System.String

            ' getvalue calls this for the key "項目２３".
            Return KEY_項目２３

        End Function

        ''' <summary>
        ''' 項目２３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２３</param>
        Public Overridable Sub set項目２３(ByVal pVal As System.String)

            KEY_項目２３ = pVal

        End Sub

        ''' <summary>
        ''' 項目２４を取得します。
        ''' </summary>
        ''' <returns>項目２４</returns>
        Public Overridable Function get項目２４() As System.String

            ' getvalue calls this for the key "項目２４".
            Return KEY_項目２４

        End Function

        ''' <summary>
        ''' 項目２４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２４</param>
        Public Overridable Sub set項目２４(ByVal pVal As System.String)

            KEY_項目２４ = pVal

        End Sub

        ''' <summary>
        ''' 項目２５を取得します。
        ''' </summary>
        ''' <returns>項目２５</returns>
        Public Overridable Function get項目２５() As System.String

            ' getvalue calls this for the key "項目２５".
            Return KEY_項目２５

        End Function

        ''' <summary>
        ''' 項目２５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２５</param>
        Public Overridable Sub set項目２５(ByVal pVal As System.String)

            KEY_項目２５ = pVal

        End Sub

        ''' <summary>
        ''' 項目２６を取得します。
        ''' </summary>
        ''' <returns>項目２６</returns>
        Public Overridable Function get項目２６() As System.String

            ' getvalue calls this for the key "項目２６".
            Return KEY_項目２６

        End Function

        ''' <summary>
        ''' 項目２６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２６</param>
        Public Overridable Sub set項目２６(ByVal pVal As System.String)

            KEY_項目２６ = pVal

        End Sub

        ''' <summary>
        ''' 項目２７を取得します。
        ''' </summary>
        ''' <returns>項目２７</returns>
        Public Overridable Function get項目２７() As System.String

            ' getvalue calls this for the key "項目２７".
            Return KEY_項目２７

        End Function

        ''' <summary>
        ''' 項目２７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２７</param>
        Public Overridable Sub set項目２７(ByVal pVal As System.String)

            KEY_項目２７ = pVal

        End Sub

        ''' <summary>
        ''' 項目２８を取得します。
        ''' </summary>
        ''' <returns>項目２８</returns>
        Public Overridable Function get項目２８() As System.String

            ' getvalue calls this for the key "項目２８".
            Return KEY_項目２８

        End Function

        ''' <summary>
        ''' 項目２８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２８</param>
        Public Overridable Sub set項目２８(ByVal pVal As System.String)

            KEY_項目２８ = pVal

        End Sub

        ''' <summary>
        ''' 項目２９を取得します。
        ''' </summary>
        ''' <returns>項目２９</returns>
        Public Overridable Function get項目２９() As System.String

            ' getvalue calls this for the key "項目２９".
            Return KEY_項目２９

        End Function

        ''' <summary>
        ''' 項目２９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目２９</param>
        Public Overridable Sub set項目２９(ByVal pVal As System.String)

            KEY_項目２９ = pVal

        End Sub

        ''' <summary>
        ''' 項目３０を取得します。
        ''' </summary>
        ''' <returns>項目３０</returns>
        Public Overridable Function get項目３０() As System.String

            ' getvalue calls this for the key "項目３０".
            Return KEY_項目３０

        End Function

        ''' <summary>
        ''' 項目３０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３０</param>
        Public Overridable Sub set項目３０(ByVal pVal As System.String)

            KEY_項目３０ = pVal

        End Sub

        ''' <summary>
        ''' 項目３１を取得します。
        ''' </summary>
        ''' <returns>項目３１</returns>
        Public Overridable Function get項目３１() As System.String

            ' getvalue calls this for the key "項目３１".
            Return KEY_項目３１

        End Function

        ''' <summary>
        ''' 項目３１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３１</param>
        Public Overridable Sub set項目３１(ByVal pVal As System.String)

            KEY_項目３１ = pVal

        End Sub

        ''' <summary>
        ''' 項目３２を取得します。
        ''' </summary>
        ''' <returns>項目３２</returns>
        Public Overridable Function get項目３２() As System.String

            ' getvalue calls this for the key "項目３２".
            Return KEY_項目３２

        End Function

        ''' <summary>
        ''' 項目３２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３２</param>
        Public Overridable Sub set項目３２(ByVal pVal As System.String)

            KEY_項目３２ = pVal

        End Sub

        ''' <summary>
        ''' 項目３３を取得します。
        ''' </summary>
        ''' <returns>項目３３</returns>
        Public Overridable Function get項目３３() As System.String

            ' getvalue calls this for the key "項目３３".
            Return KEY_項目３３

        End Function

        ''' <summary>
        ''' 項目３３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３３</param>
        Public Overridable Sub set項目３３(ByVal pVal As System.String)

            KEY_項目３３ = pVal

        End Sub

        ''' <summary>
        ''' 項目３４を取得します。
        ''' </summary>
        ''' <returns>項目３４</returns>
        Public Overridable Function get項目３４() As System.String

            ' getvalue calls this for the key "項目３４".
            Return KEY_項目３４

        End Function

        ''' <summary>
        ''' 項目３４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３４</param>
        Public Overridable Sub set項目３４(ByVal pVal As System.String)

            KEY_項目３４ = pVal

        End Sub

        ''' <summary>
        ''' 項目３５を取得します。
        ''' </summary>
        ''' <returns>項目３５</returns>
        Public Overridable Function get項目３５() As System.String

            ' getvalue calls this for the key "項目３５".
            Return KEY_項目３５

        End Function

        ''' <summary>
        ''' 項目３５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３５</param>
        Public Overridable Sub set項目３５(ByVal pVal As System.String)

            KEY_項目３５ = pVal

        End Sub

        ''' <summary>
        ''' 項目３６を取得します。
        ''' </summary>
        ''' <returns>項目３６</returns>
        Public Overridable Function get項目３６() As System.String

            ' getvalue calls this for the key "項目３６".
            Return KEY_項目３６

        End Function

        ''' <summary>
        ''' 項目３６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３６</param>
        Public Overridable Sub set項目３６(ByVal pVal As System.String)

            KEY_項目３６ = pVal

        End Sub

        ''' <summary>
        ''' 項目３７を取得します。
        ''' </summary>
        ''' <returns>項目３７</returns>
        Public Overridable Function get項目３７() As System.String

            ' getvalue calls this for the key "項目３７".
            Return KEY_項目３７

        End Function

        ''' <summary>
        ''' 項目３７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３７</param>
        Public Overridable Sub set項目３７(ByVal pVal As System.String)

            KEY_項目３７ = pVal

        End Sub

        ''' <summary>
        ''' 項目３８を取得します。
        ''' </summary>
        ''' <returns>項目３８</returns>
        Public Overridable Function get項目３８() As System.String

            ' getvalue calls this for the key "項目３８".
            Return KEY_項目３８

        End Function

        ''' <summary>
        ''' 項目３８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３８</param>
        Public Overridable Sub set項目３８(ByVal pVal As System.String)

            KEY_項目３８ = pVal

        End Sub

        ''' <summary>
        ''' 項目３９を取得します。
        ''' </summary>
        ''' <returns>項目３９</returns>
        Public Overridable Function get項目３９() As System.String

            ' getvalue calls this for the key "項目３９".
            Return KEY_項目３９

        End Function

        ''' <summary>
        ''' 項目３９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目３９</param>
        Public Overridable Sub set項目３９(ByVal pVal As System.String)

            KEY_項目３９ = pVal

        End Sub

        ''' <summary>
        ''' 項目４０を取得します。
        ''' </summary>
        ''' <returns>項目４０</returns>
        Public Overridable Function get項目４０() As System.String

            ' getvalue calls this for the key "項目４０".
            Return KEY_項目４０

        End Function

        ''' <summary>
        ''' 項目４０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４０</param>
        Public Overridable Sub set項目４０(ByVal pVal As System.String)

            KEY_項目４０ = pVal

        End Sub

        ''' <summary>
        ''' 項目４１を取得します。
        ''' </summary>
        ''' <returns>項目４１</returns>
        Public Overridable Function get項目４１() As System.String

            ' getvalue calls this for the key "項目４１".
            Return KEY_項目４１

        End Function

        ''' <summary>
        ''' 項目４１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４１</param>
        Public Overridable Sub set項目４１(ByVal pVal As System.String)

            KEY_項目４１ = pVal

        End Sub

        ''' <summary>
        ''' 項目４２を取得します。
        ''' </summary>
        ''' <returns>項目４２</returns>
        Public Overridable Function get項目４２() As System.String

            ' getvalue calls this for the key "項目４２".
            Return KEY_項目４２

        End Function

        ''' <summary>
        ''' 項目４２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４２</param>
        Public Overridable Sub set項目４２(ByVal pVal As System.String)

            KEY_項目４２ = pVal

        End Sub

        ''' <summary>
        ''' 項目４３を取得します。
        ''' </summary>
        ''' <returns>項目４３</returns>
        Public Overridable Function get項目４３() As System.String

            ' getvalue calls this for the key "項目４３".
            Return KEY_項目４３

        End Function

        ''' <summary>
        ''' 項目４３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４３</param>
        Public Overridable Sub set項目４３(ByVal pVal As System.String)

            KEY_項目４３ = pVal

        End Sub

        ''' <summary>
        ''' 項目４４を取得します。
        ''' </summary>
        ''' <returns>項目４４</returns>
        Public Overridable Function get項目４４() As System.String

            ' getvalue calls this for the key "項目４４".
            Return KEY_項目４４

        End Function

        ''' <summary>
        ''' 項目４４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４４</param>
        Public Overridable Sub set項目４４(ByVal pVal As System.String)

            KEY_項目４４ = pVal

        End Sub

        ''' <summary>
        ''' 項目４５を取得します。
        ''' </summary>
        ''' <returns>項目４５</returns>
        Public Overridable Function get項目４５() As System.String

            ' getvalue calls this for the key "項目４５".
            Return KEY_項目４５

        End Function

        ''' <summary>
        ''' 項目４５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４５</param>
        Public Overridable Sub set項目４５(ByVal pVal As System.String)

            KEY_項目４５ = pVal

        End Sub

        ''' <summary>
        ''' 項目４６を取得します。
        ''' </summary>
        ''' <returns>項目４６</returns>
        Public Overridable Function get項目４６() As System.String

            ' getvalue calls this for the key "項目４６".
            Return KEY_項目４６

        End Function

        ''' <summary>
        ''' 項目４６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４６</param>
        Public Overridable Sub set項目４６(ByVal pVal As System.String)

            KEY_項目４６ = pVal

        End Sub

        ''' <summary>
        ''' 項目４７を取得します。
        ''' </summary>
        ''' <returns>項目４７</returns>
        Public Overridable Function get項目４７() As System.String

            ' getvalue calls this for the key "項目４７".
            Return KEY_項目４７

        End Function

        ''' <summary>
        ''' 項目４７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４７</param>
        Public Overridable Sub set項目４７(ByVal pVal As System.String)

            KEY_項目４７ = pVal

        End Sub

        ''' <summary>
        ''' 項目４８を取得します。
        ''' </summary>
        ''' <returns>項目４８</returns>
        Public Overridable Function get項目４８() As System.String

            ' getvalue calls this for the key "項目４８".
            Return KEY_項目４８

        End Function

        ''' <summary>
        ''' 項目４８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４８</param>
        Public Overridable Sub set項目４８(ByVal pVal As System.String)

            KEY_項目４８ = pVal

        End Sub

        ''' <summary>
        ''' 項目４９を取得します。
        ''' </summary>
        ''' <returns>項目４９</returns>
        Public Overridable Function get項目４９() As System.String

            ' getvalue calls this for the key "項目４９".
            Return KEY_項目４９

        End Function

        ''' <summary>
        ''' 項目４９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目４９</param>
        Public Overridable Sub set項目４９(ByVal pVal As System.String)

            KEY_項目４９ = pVal

        End Sub

        ''' <summary>
        ''' 項目５０を取得します。
        ''' </summary>
        ''' <returns>項目５０</returns>
        Public Overridable Function get項目５０() As System.String

            ' getvalue calls this for the key "項目５０".
            Return KEY_項目５０

        End Function

        ''' <summary>
        ''' 項目５０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５０</param>
        Public Overridable Sub set項目５０(ByVal pVal As System.String)

            KEY_項目５０ = pVal

        End Sub

        ''' <summary>
        ''' 項目５１を取得します。
        ''' </summary>
        ''' <returns>項目５１</returns>
        Public Overridable Function get項目５１() As System.String

            ' getvalue calls this for the key "項目５１".
            Return KEY_項目５１

        End Function

        ''' <summary>
        ''' 項目５１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５１</param>
        Public Overridable Sub set項目５１(ByVal pVal As System.String)

            KEY_項目５１ = pVal

        End Sub

        ''' <summary>
        ''' 項目５２を取得します。
        ''' </summary>
        ''' <returns>項目５２</returns>
        Public Overridable Function get項目５２() As System.String

            ' getvalue calls this for the key "項目５２".
            Return KEY_項目５２

        End Function

        ''' <summary>
        ''' 項目５２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５２</param>
        Public Overridable Sub set項目５２(ByVal pVal As System.String)

            KEY_項目５２ = pVal

        End Sub

        ''' <summary>
        ''' 項目５３を取得します。
        ''' </summary>
        ''' <returns>項目５３</returns>
        Public Overridable Function get項目５３() As System.String

            ' getvalue calls this for the key "項目５３".
            Return KEY_項目５３

        End Function

        ''' <summary>
        ''' 項目５３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５３</param>
        Public Overridable Sub set項目５３(ByVal pVal As System.String)

            KEY_項目５３ = pVal

        End Sub

        ''' <summary>
        ''' 項目５４を取得します。
        ''' </summary>
        ''' <returns>項目５４</returns>
        Public Overridable Function get項目５４() As System.String

            ' getvalue calls this for the key "項目５４".
            Return KEY_項目５４

        End Function

        ''' <summary>
        ''' 項目５４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５４</param>
        Public Overridable Sub set項目５４(ByVal pVal As System.String)

            KEY_項目５４ = pVal

        End Sub

        ''' <summary>
        ''' 項目５５を取得します。
        ''' </summary>
        ''' <returns>項目５５</returns>
        Public Overridable Function get項目５５() As System.String

            ' getvalue calls this for the key "項目５５".
            Return KEY_項目５５

        End Function

        ''' <summary>
        ''' 項目５５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５５</param>
        Public Overridable Sub set項目５５(ByVal pVal As System.String)

            KEY_項目５５ = pVal

        End Sub

        ''' <summary>
        ''' 項目５６を取得します。
        ''' </summary>
        ''' <returns>項目５６</returns>
        Public Overridable Function get項目５６() As System.String

            ' getvalue calls this for the key "項目５６".
            Return KEY_項目５６

        End Function

        ''' <summary>
        ''' 項目５６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５６</param>
        Public Overridable Sub set項目５６(ByVal pVal As System.String)

            KEY_項目５６ = pVal

        End Sub

        ''' <summary>
        ''' 項目５７を取得します。
        ''' </summary>
        ''' <returns>項目５７</returns>
        Public Overridable Function get項目５７() As System.String

            ' getvalue calls this for the key "項目５７".
            Return KEY_項目５７

        End Function

        ''' <summary>
        ''' 項目５７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５７</param>
        Public Overridable Sub set項目５７(ByVal pVal As System.String)

            KEY_項目５７ = pVal

        End Sub

        ''' <summary>
        ''' 項目５８を取得します。
        ''' </summary>
        ''' <returns>項目５８</returns>
        Public Overridable Function get項目５８() As System.String

            ' getvalue calls this for the key "項目５８".
            Return KEY_項目５８

        End Function

        ''' <summary>
        ''' 項目５８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５８</param>
        Public Overridable Sub set項目５８(ByVal pVal As System.String)

            KEY_項目５８ = pVal

        End Sub

        ''' <summary>
        ''' 項目５９を取得します。
        ''' </summary>
        ''' <returns>項目５９</returns>
        Public Overridable Function get項目５９() As System.String

            ' getvalue calls this for the key "項目５９".
            Return KEY_項目５９

        End Function

        ''' <summary>
        ''' 項目５９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目５９</param>
        Public Overridable Sub set項目５９(ByVal pVal As System.String)

            KEY_項目５９ = pVal

        End Sub

        ''' <summary>
        ''' 項目６０を取得します。
        ''' </summary>
        ''' <returns>項目６０</returns>
        Public Overridable Function get項目６０() As System.String

            ' getvalue calls this for the key "項目６０".
            Return KEY_項目６０

        End Function

        ''' <summary>
        ''' 項目６０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６０</param>
        Public Overridable Sub set項目６０(ByVal pVal As System.String)

            KEY_項目６０ = pVal

        End Sub

        ''' <summary>
        ''' 項目６１を取得します。
        ''' </summary>
        ''' <returns>項目６１</returns>
        Public Overridable Function get項目６１() As System.String

            ' getvalue calls this for the key "項目６１".
            Return KEY_項目６１

        End Function

        ''' <summary>
        ''' 項目６１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６１</param>
        Public Overridable Sub set項目６１(ByVal pVal As System.String)

            KEY_項目６１ = pVal

        End Sub

        ''' <summary>
        ''' 項目６２を取得します。
        ''' </summary>
        ''' <returns>項目６２</returns>
        Public Overridable Function get項目６２() As System.String

            ' getvalue calls this for the key "項目６２".
            Return KEY_項目６２

        End Function

        ''' <summary>
        ''' 項目６２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６２</param>
        Public Overridable Sub set項目６２(ByVal pVal As System.String)

            KEY_項目６２ = pVal

        End Sub

        ''' <summary>
        ''' 項目６３を取得します。
        ''' </summary>
        ''' <returns>項目６３</returns>
        Public Overridable Function get項目６３() As System.String

            ' getvalue calls this for the key "項目６３".
            Return KEY_項目６３

        End Function

        ''' <summary>
        ''' 項目６３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６３</param>
        Public Overridable Sub set項目６３(ByVal pVal As System.String)

            KEY_項目６３ = pVal

        End Sub

        ''' <summary>
        ''' 項目６４を取得します。
        ''' </summary>
        ''' <returns>項目６４</returns>
        Public Overridable Function get項目６４() As System.String

            ' getvalue calls this for the key "項目６４".
            Return KEY_項目６４

        End Function

        ''' <summary>
        ''' 項目６４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６４</param>
        Public Overridable Sub set項目６４(ByVal pVal As System.String)

            KEY_項目６４ = pVal

        End Sub

        ''' <summary>
        ''' 項目６５を取得します。
        ''' </summary>
        ''' <returns>項目６５</returns>
        Public Overridable Function get項目６５() As System.String

            ' getvalue calls this for the key "項目６５".
            Return KEY_項目６５

        End Function

        ''' <summary>
        ''' 項目６５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６５</param>
        Public Overridable Sub set項目６５(ByVal pVal As System.String)

            KEY_項目６５ = pVal

        End Sub

        ''' <summary>
        ''' 項目６６を取得します。
        ''' </summary>
        ''' <returns>項目６６</returns>
        Public Overridable Function get項目６６() As System.String

            ' getvalue calls this for the key "項目６６".
            Return KEY_項目６６

        End Function

        ''' <summary>
        ''' 項目６６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６６</param>
        Public Overridable Sub set項目６６(ByVal pVal As System.String)

            KEY_項目６６ = pVal

        End Sub

        ''' <summary>
        ''' 項目６７を取得します。
        ''' </summary>
        ''' <returns>項目６７</returns>
        Public Overridable Function get項目６７() As System.String

            ' getvalue calls this for the key "項目６７".
            Return KEY_項目６７

        End Function

        ''' <summary>
        ''' 項目６７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６７</param>
        Public Overridable Sub set項目６７(ByVal pVal As System.String)

            KEY_項目６７ = pVal

        End Sub

        ''' <summary>
        ''' 項目６８を取得します。
        ''' </summary>
        ''' <returns>項目６８</returns>
        Public Overridable Function get項目６８() As System.String

            ' getvalue calls this for the key "項目６８".
            Return KEY_項目６８

        End Function

        ''' <summary>
        ''' 項目６８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６８</param>
        Public Overridable Sub set項目６８(ByVal pVal As System.String)

            KEY_項目６８ = pVal

        End Sub

        ''' <summary>
        ''' 項目６９を取得します。
        ''' </summary>
        ''' <returns>項目６９</returns>
        Public Overridable Function get項目６９() As System.String

            ' getvalue calls this for the key "項目６９".
            Return KEY_項目６９

        End Function

        ''' <summary>
        ''' 項目６９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目６９</param>
        Public Overridable Sub set項目６９(ByVal pVal As System.String)

            KEY_項目６９ = pVal

        End Sub

        ''' <summary>
        ''' 項目７０を取得します。
        ''' </summary>
        ''' <returns>項目７０</returns>
        Public Overridable Function get項目７０() As System.String

            ' getvalue calls this for the key "項目７０".
            Return KEY_項目７０

        End Function

        ''' <summary>
        ''' 項目７０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７０</param>
        Public Overridable Sub set項目７０(ByVal pVal As System.String)

            KEY_項目７０ = pVal

        End Sub

        ''' <summary>
        ''' 項目７１を取得します。
        ''' </summary>
        ''' <returns>項目７１</returns>
        Public Overridable Function get項目７１() As System.String

            ' getvalue calls this for the key "項目７１".
            Return KEY_項目７１

        End Function

        ''' <summary>
        ''' 項目７１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７１</param>
        Public Overridable Sub set項目７１(ByVal pVal As System.String)

            KEY_項目７１ = pVal

        End Sub

        ''' <summary>
        ''' 項目７２を取得します。
        ''' </summary>
        ''' <returns>項目７２</returns>
        Public Overridable Function get項目７２() As System.String

            ' getvalue calls this for the key "項目７２".
            Return KEY_項目７２

        End Function

        ''' <summary>
        ''' 項目７２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７２</param>
        Public Overridable Sub set項目７２(ByVal pVal As System.String)

            KEY_項目７２ = pVal

        End Sub

        ''' <summary>
        ''' 項目７３を取得します。
        ''' </summary>
        ''' <returns>項目７３</returns>
        Public Overridable Function get項目７３() As System.String

            ' getvalue calls this for the key "項目７３".
            Return KEY_項目７３

        End Function

        ''' <summary>
        ''' 項目７３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７３</param>
        Public Overridable Sub set項目７３(ByVal pVal As System.String)

            KEY_項目７３ = pVal

        End Sub

        ''' <summary>
        ''' 項目７４を取得します。
        ''' </summary>
        ''' <returns>項目７４</returns>
        Public Overridable Function get項目７４() As System.String

            ' getvalue calls this for the key "項目７４".
            Return KEY_項目７４

        End Function

        ''' <summary>
        ''' 項目７４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７４</param>
        Public Overridable Sub set項目７４(ByVal pVal As System.String)

            KEY_項目７４ = pVal

        End Sub

        ''' <summary>
        ''' 項目７５を取得します。
        ''' </summary>
        ''' <returns>項目７５</returns>
        Public Overridable Function get項目７５() As System.String

            ' getvalue calls this for the key "項目７５".
            Return KEY_項目７５

        End Function

        ''' <summary>
        ''' 項目７５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７５</param>
        Public Overridable Sub set項目７５(ByVal pVal As System.String)

            KEY_項目７５ = pVal

        End Sub

        ''' <summary>
        ''' 項目７６を取得します。
        ''' </summary>
        ''' <returns>項目７６</returns>
        Public Overridable Function get項目７６() As System.String

            ' getvalue calls this for the key "項目７６".
            Return KEY_項目７６

        End Function

        ''' <summary>
        ''' 項目７６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７６</param>
        Public Overridable Sub set項目７６(ByVal pVal As System.String)

            KEY_項目７６ = pVal

        End Sub

        ''' <summary>
        ''' 項目７７を取得します。
        ''' </summary>
        ''' <returns>項目７７</returns>
        Public Overridable Function get項目７７() As System.String

            ' getvalue calls this for the key "項目７７".
            Return KEY_項目７７

        End Function

        ''' <summary>
        ''' 項目７７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７７</param>
        Public Overridable Sub set項目７７(ByVal pVal As System.String)

            KEY_項目７７ = pVal

        End Sub

        ''' <summary>
        ''' 項目７８を取得します。
        ''' </summary>
        ''' <returns>項目７８</returns>
        Public Overridable Function get項目７８() As System.String

            ' getvalue calls this for the key "項目７８".
            Return KEY_項目７８

        End Function

        ''' <summary>
        ''' 項目７８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７８</param>
        Public Overridable Sub set項目７８(ByVal pVal As System.String)

            KEY_項目７８ = pVal

        End Sub

        ''' <summary>
        ''' 項目７９を取得します。
        ''' </summary>
        ''' <returns>項目７９</returns>
        Public Overridable Function get項目７９() As System.String

            ' getvalue calls this for the key "項目７９".
            Return KEY_項目７９

        End Function

        ''' <summary>
        ''' 項目７９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目７９</param>
        Public Overridable Sub set項目７９(ByVal pVal As System.String)

            KEY_項目７９ = pVal

        End Sub

        ''' <summary>
        ''' 項目８０を取得します。
        ''' </summary>
        ''' <returns>項目８０</returns>
        Public Overridable Function get項目８０() As System.String

            ' getvalue calls this for the key "項目８０".
            Return KEY_項目８０

        End Function

        ''' <summary>
        ''' 項目８０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８０</param>
        Public Overridable Sub set項目８０(ByVal pVal As System.String)

            KEY_項目８０ = pVal

        End Sub

        ''' <summary>
        ''' 項目８１を取得します。
        ''' </summary>
        ''' <returns>項目８１</returns>
        Public Overridable Function get項目８１() As System.String

            ' getvalue calls this for the key "項目８１".
            Return KEY_項目８１

        End Function

        ''' <summary>
        ''' 項目８１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８１</param>
        Public Overridable Sub set項目８１(ByVal pVal As System.String)

            KEY_項目８１ = pVal

        End Sub

        ''' <summary>
        ''' 項目８２を取得します。
        ''' </summary>
        ''' <returns>項目８２</returns>
        Public Overridable Function get項目８２() As System.String

            ' getvalue calls this for the key "項目８２".
            Return KEY_項目８２

        End Function

        ''' <summary>
        ''' 項目８２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８２</param>
        Public Overridable Sub set項目８２(ByVal pVal As System.String)

            KEY_項目８２ = pVal

        End Sub

        ''' <summary>
        ''' 項目８３を取得します。
        ''' </summary>
        ''' <returns>項目８３</returns>
        Public Overridable Function get項目８３() As System.String

            ' getvalue calls this for the key "項目８３".
            Return KEY_項目８３

        End Function

        ''' <summary>
        ''' 項目８３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８３</param>
        Public Overridable Sub set項目８３(ByVal pVal As System.String)

            KEY_項目８３ = pVal

        End Sub

        ''' <summary>
        ''' 項目８４を取得します。
        ''' </summary>
        ''' <returns>項目８４</returns>
        Public Overridable Function get項目８４() As System.String

            ' getvalue calls this for the key "項目８４".
            Return KEY_項目８４

        End Function

        ''' <summary>
        ''' 項目８４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８４</param>
        Public Overridable Sub set項目８４(ByVal pVal As System.String)

            KEY_項目８４ = pVal

        End Sub

        ''' <summary>
        ''' 項目８５を取得します。
        ''' </summary>
        ''' <returns>項目８５</returns>
        Public Overridable Function get項目８５() As System.String

            ' getvalue calls this for the key "項目８５".
            Return KEY_項目８５

        End Function

        ''' <summary>
        ''' 項目８５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８５</param>
        Public Overridable Sub set項目８５(ByVal pVal As System.String)

            KEY_項目８５ = pVal

        End Sub

        ''' <summary>
        ''' 項目８６を取得します。
        ''' </summary>
        ''' <returns>項目８６</returns>
        Public Overridable Function get項目８６() As System.String

            ' getvalue calls this for the key "項目８６".
            Return KEY_項目８６

        End Function

        ''' <summary>
        ''' 項目８６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８６</param>
        Public Overridable Sub set項目８６(ByVal pVal As System.String)

            KEY_項目８６ = pVal

        End Sub

        ''' <summary>
        ''' 項目８７を取得します。
        ''' </summary>
        ''' <returns>項目８７</returns>
        Public Overridable Function get項目８７() As System.String

            ' getvalue calls this for the key "項目８７".
            Return KEY_項目８７

        End Function

        ''' <summary>
        ''' 項目８７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８７</param>
        Public Overridable Sub set項目８７(ByVal pVal As System.String)

            KEY_項目８７ = pVal

        End Sub

        ''' <summary>
        ''' 項目８８を取得します。
        ''' </summary>
        ''' <returns>項目８８</returns>
        Public Overridable Function get項目８８() As System.String

            ' getvalue calls this for the key "項目８８".
            Return KEY_項目８８

        End Function

        ''' <summary>
        ''' 項目８８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８８</param>
        Public Overridable Sub set項目８８(ByVal pVal As System.String)

            KEY_項目８８ = pVal

        End Sub

        ''' <summary>
        ''' 項目８９を取得します。
        ''' </summary>
        ''' <returns>項目８９</returns>
        Public Overridable Function get項目８９() As System.String

            ' getvalue calls this for the key "項目８９".
            Return KEY_項目８９

        End Function

        ''' <summary>
        ''' 項目８９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目８９</param>
        Public Overridable Sub set項目８９(ByVal pVal As System.String)

            KEY_項目８９ = pVal

        End Sub

        ''' <summary>
        ''' 項目９０を取得します。
        ''' </summary>
        ''' <returns>項目９０</returns>
        Public Overridable Function get項目９０() As System.String

            ' getvalue calls this for the key "項目９０".
            Return KEY_項目９０

        End Function

        ''' <summary>
        ''' 項目９０を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９０</param>
        Public Overridable Sub set項目９０(ByVal pVal As System.String)

            KEY_項目９０ = pVal

        End Sub

        ''' <summary>
        ''' 項目９１を取得します。
        ''' </summary>
        ''' <returns>項目９１</returns>
        Public Overridable Function get項目９１() As System.String

            ' getvalue calls this for the key "項目９１".
            Return KEY_項目９１

        End Function

        ''' <summary>
        ''' 項目９１を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９１</param>
        Public Overridable Sub set項目９１(ByVal pVal As System.String)

            KEY_項目９１ = pVal

        End Sub

        ''' <summary>
        ''' 項目９２を取得します。
        ''' </summary>
        ''' <returns>項目９２</returns>
        Public Overridable Function get項目９２() As System.String

            ' getvalue calls this for the key "項目９２".
            Return KEY_項目９２

        End Function

        ''' <summary>
        ''' 項目９２を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９２</param>
        Public Overridable Sub set項目９２(ByVal pVal As System.String)

            KEY_項目９２ = pVal

        End Sub

        ''' <summary>
        ''' 項目９３を取得します。
        ''' </summary>
        ''' <returns>項目９３</returns>
        Public Overridable Function get項目９３() As System.String

            ' getvalue calls this for the key "項目９３".
            Return KEY_項目９３

        End Function

        ''' <summary>
        ''' 項目９３を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９３</param>
        Public Overridable Sub set項目９３(ByVal pVal As System.String)

            KEY_項目９３ = pVal

        End Sub

        ''' <summary>
        ''' 項目９４を取得します。
        ''' </summary>
        ''' <returns>項目９４</returns>
        Public Overridable Function get項目９４() As System.String

            ' getvalue calls this for the key "項目９４".
            Return KEY_項目９４

        End Function

        ''' <summary>
        ''' 項目９４を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９４</param>
        Public Overridable Sub set項目９４(ByVal pVal As System.String)

            KEY_項目９４ = pVal

        End Sub

        ''' <summary>
        ''' 項目９５を取得します。
        ''' </summary>
        ''' <returns>項目９５</returns>
        Public Overridable Function get項目９５() As System.String

            ' getvalue calls this for the key "項目９５".
            Return KEY_項目９５

        End Function

        ''' <summary>
        ''' 項目９５を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９５</param>
        Public Overridable Sub set項目９５(ByVal pVal As System.String)

            KEY_項目９５ = pVal

        End Sub

        ''' <summary>
        ''' 項目９６を取得します。
        ''' </summary>
        ''' <returns>項目９６</returns>
        Public Overridable Function get項目９６() As System.String

            ' getvalue calls this for the key "項目９６".
            Return KEY_項目９６

        End Function

        ''' <summary>
        ''' 項目９６を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９６</param>
        Public Overridable Sub set項目９６(ByVal pVal As System.String)

            KEY_項目９６ = pVal

        End Sub

        ''' <summary>
        ''' 項目９７を取得します。
        ''' </summary>
        ''' <returns>項目９７</returns>
        Public Overridable Function get項目９７() As System.String

            ' getvalue calls this for the key "項目９７".
            Return KEY_項目９７

        End Function

        ''' <summary>
        ''' 項目９７を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９７</param>
        Public Overridable Sub set項目９７(ByVal pVal As System.String)

            KEY_項目９７ = pVal

        End Sub

        ''' <summary>
        ''' 項目９８を取得します。
        ''' </summary>
        ''' <returns>項目９８</returns>
        Public Overridable Function get項目９８() As System.String

            ' getvalue calls this for the key "項目９８".
            Return KEY_項目９８

        End Function

        ''' <summary>
        ''' 項目９８を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９８</param>
        Public Overridable Sub set項目９８(ByVal pVal As System.String)

            KEY_項目９８ = pVal

        End Sub

        ''' <summary>
        ''' 項目９９を取得します。
        ''' </summary>
        ''' <returns>項目９９</returns>
        Public Overridable Function get項目９９() As System.String

            ' getvalue calls this for the key "項目９９".
            Return KEY_項目９９

        End Function

        ''' <summary>
        ''' 項目９９を設定します。
        ''' </summary>
        ''' <param name="pVal">項目９９</param>
        Public Overridable Sub set項目９９(ByVal pVal As System.String)

            KEY_項目９９ = pVal

        End Sub

        ''' <summary>
        ''' 項目１００を取得します。
        ''' </summary>
        ''' <returns>項目１００</returns>
        Public Overridable Function get項目１００() As System.String

            ' getvalue calls this for the key "項目１００", the highest key it accepts.
            Return KEY_項目１００

        End Function

        ''' <summary>
        ''' 項目１００を設定します。
        ''' </summary>
        ''' <param name="pVal">項目１００</param>
        Public Overridable Sub set項目１００(ByVal pVal As System.String)

            ' Setting 項目１００ to Nothing makes getvalue return Nothing for "項目１００" rather than "",
            ' because a matched key passes the getter's result through unchanged.
            KEY_項目１００ = pVal

        End Sub

        ''' <summary>
        ''' 更新年月日を取得します。
        ''' </summary>
        ''' <returns>更新年月日</returns>
        Public Overridable Function get更新年月日() As System.Int32

            ' Uses the same parse-or-zero pattern as get分類コード: revalue defaults to 0 and stays 0
            ' if the stored text cannot be parsed.
            Dim revalue As System.Int32
            ' Any exception from Int32.Parse, whether from Nothing, non-numeric text or overflow,
            ' is caught and discarded here.
            Try
                ' Example: set更新年月日(123) stores "123" and this returns 123; after CLEAR the text
                ' is "0" and the result is 0.
                revalue = System.Int32.Parse(KEY_更新年月日)
            Catch ex As Exception
            End Try
            ' Returns the parsed number, or 0 when the parse failed.
            Return revalue

        End Function

        ''' <summary>
        ''' 更新年月日を設定します。
        ''' </summary>
        ''' <param name="pVal">更新年月日</param>
        Public Overridable Sub set更新年月日(ByVal pVal As System.Int32)

            ' Stores the decimal text of the Int32, so only whole numbers in the Int32 range can
            ' be recorded here.
            KEY_更新年月日 = CType(pVal, System.String)

        End Sub

        ''' <summary>
        ''' 更新時刻を取得します。
        ''' </summary>
        ''' <returns>更新時刻</returns>
        Public Overridable Function get更新時刻() As System.Int32

            ' Parses the stored text of 更新時刻; a failed parse is caught and reported as 0, the same
            ' value CLEAR produces.
            Dim revalue As System.Int32
            ' The empty Catch keeps this getter from throwing for any stored text.
            Try
                ' Example: set更新時刻(45) stores "45" and this returns 45.
                revalue = System.Int32.Parse(KEY_更新時刻)
            Catch ex As Exception
            End Try
            ' Returns the parsed number, or the default 0 left in revalue.
            Return revalue

        End Function

        ''' <summary>
        ''' 更新時刻を設定します。
        ''' </summary>
        ''' <param name="pVal">更新時刻</param>
        Public Overridable Sub set更新時刻(ByVal pVal As System.Int32)

            ' Written only from an Int32, so the text read back by get更新時刻 normally parses without
            ' error.
            KEY_更新時刻 = CType(pVal, System.String)

        End Sub

        ''' <summary>
        ''' 更新者職員番号を取得します。
        ''' </summary>
        ''' <returns>更新者職員番号</returns>
        Public Overridable Function get更新者職員番号() As System.String

            ' Plain String, returned as stored; unlike the three numeric fields it is not parsed.
            Return KEY_更新者職員番号

        End Function

        ''' <summary>
        ''' 更新者職員番号を設定します。
        ''' </summary>
        ''' <param name="pVal">更新者職員番号</param>
        Public Overridable Sub set更新者職員番号(ByVal pVal As System.String)

            ' Stored as given, with no check on length or content.
            KEY_更新者職員番号 = pVal

        End Sub

        ''' <summary>
        ''' キーの文字列に対応する項目の値を返します。
        ''' </summary>
        ''' <param name="iKey">キーの文字列</param>
        Public Overridable Function getvalue(ByVal iKey As String) As String

            ' Starting from "" makes any key outside the listed cases return the empty string
            ' rather than Nothing; the cases replace it only when a key matches.
            Dim retStr As String = ""
            ' Only the 項目 values are reachable by key; 事業コード, 分類コード, 年度, the 区分 values and the
            ' update fields have no case. Each case calls its getter through Me, so if a derived
            ' class overrides a 項目 getter, this lookup returns the overridden value.
            Select Case iKey
                ' Keys use full-width digits without zero padding: "項目１" maps to get項目０１, while
                ' "項目０１" matches no case and returns "".
                Case "項目１"
                    retStr = Me.get項目０１()
                Case "項目２"
                    retStr = Me.get項目０２()
                Case "項目３"
                    retStr = Me.get項目０３()
                Case "項目４"
                    retStr = Me.get項目０４()
                Case "項目５"
                    retStr = Me.get項目０５()
                Case "項目６"
                    retStr = Me.get項目０６()
                Case "項目７"
                    retStr = Me.get項目０７()
                Case "項目８"
                    retStr = Me.get項目０８()
                Case "項目９"
                    retStr = Me.get項目０９()
                ' From 10 upward the key digits are the same as those in the getter name, for
                ' example "項目１０" to get項目１０.
                Case "項目１０"
                    retStr = Me.get項目１０()
                Case "項目１１"
                    retStr = Me.get項目１１()
                Case "項目１２"
                    retStr = Me.get項目１２()
                Case "項目１３"
                    retStr = Me.get項目１３()
                Case "項目１４"
                    retStr = Me.get項目１４()
                Case "項目１５"
                    retStr = Me.get項目１５()
                Case "項目１６"
                    retStr = Me.get項目１６()
                Case "項目１７"
                    retStr = Me.get項目１７()
                Case "項目１８"
                    retStr = Me.get項目１８()
                Case "項目１９"
                    retStr = Me.get項目１９()
                Case "項目２０"
                    retStr = Me.get項目２０()
                Case "項目２１"
                    retStr = Me.get項目２１()
                Case "項目２２"
                    retStr = Me.get項目２２()
                Case "項目２３"
                    retStr = Me.get項目２３()
                Case "項目２４"
                    retStr = Me.get項目２４()
                Case "項目２５"
                    retStr = Me.get項目２５()
                Case "項目２６"
                    retStr = Me.get項目２６()
                Case "項目２７"
                    retStr = Me.get項目２７()
                Case "項目２８"
                    retStr = Me.get項目２８()
                Case "項目２９"
                    retStr = Me.get項目２９()
                Case "項目３０"
                    retStr = Me.get項目３０()
                Case "項目３１"
                    retStr = Me.get項目３１()
                Case "項目３２"
                    retStr = Me.get項目３２()
                Case "項目３３"
                    retStr = Me.get項目３３()
                Case "項目３４"
                    retStr = Me.get項目３４()
                Case "項目３５"
                    retStr = Me.get項目３５()
                Case "項目３６"
                    retStr = Me.get項目３６()
                Case "項目３７"
                    retStr = Me.get項目３７()
                Case "項目３８"
                    retStr = Me.get項目３８()
                Case "項目３９"
                    retStr = Me.get項目３９()
                Case "項目４０"
                    retStr = Me.get項目４０()
                Case "項目４１"
                    retStr = Me.get項目４１()
                Case "項目４２"
                    retStr = Me.get項目４２()
                Case "項目４３"
                    retStr = Me.get項目４３()
                Case "項目４４"
                    retStr = Me.get項目４４()
                Case "項目４５"
                    retStr = Me.get項目４５()
                Case "項目４６"
                    retStr = Me.get項目４６()
                Case "項目４７"
                    retStr = Me.get項目４７()
                Case "項目４８"
                    retStr = Me.get項目４８()
                Case "項目４９"
                    retStr = Me.get項目４９()
                Case "項目５０"
                    retStr = Me.get項目５０()
                Case "項目５１"
                    retStr = Me.get項目５１()
                Case "項目５２"
                    retStr = Me.get項目５２()
                Case "項目５３"
                    retStr = Me.get項目５３()
                Case "項目５４"
                    retStr = Me.get項目５４()
                Case "項目５５"
                    retStr = Me.get項目５５()
                Case "項目５６"
                    retStr = Me.get項目５６()
                Case "項目５７"
                    retStr = Me.get項目５７()
                Case "項目５８"
                    retStr = Me.get項目５８()
                Case "項目５９"
                    retStr = Me.get項目５９()
                Case "項目６０"
                    retStr = Me.get項目６０()
                Case "項目６１"
                    retStr = Me.get項目６１()
                Case "項目６２"
                    retStr = Me.get項目６２()
                Case "項目６３"
                    retStr = Me.get項目６３()
                Case "項目６４"
                    retStr = Me.get項目６４()
                Case "項目６５"
                    retStr = Me.get項目６５()
                Case "項目６６"
                    retStr = Me.get項目６６()
                Case "項目６７"
                    retStr = Me.get項目６７()
                Case "項目６８"
                    retStr = Me.get項目６８()
                Case "項目６９"
                    retStr = Me.get項目６９()
                Case "項目７０"
                    retStr = Me.get項目７０()
                Case "項目７１"
                    retStr = Me.get項目７１()
                Case "項目７２"
                    retStr = Me.get項目７２()
                Case "項目７３"
                    retStr = Me.get項目７３()
                Case "項目７４"
                    retStr = Me.get項目７４()
                Case "項目７５"
                    retStr = Me.get項目７５()
                Case "項目７６"
                    retStr = Me.get項目７６()
                Case "項目７７"
                    retStr = Me.get項目７７()
                Case "項目７８"
                    retStr = Me.get項目７８()
                Case "項目７９"
                    retStr = Me.get項目７９()
                Case "項目８０"
                    retStr = Me.get項目８０()
                Case "項目８１"
                    retStr = Me.get項目８１()
                Case "項目８２"
                    retStr = Me.get項目８２()
                Case "項目８３"
                    retStr = Me.get項目８３()
                Case "項目８４"
                    retStr = Me.get項目８４()
                Case "項目８５"
                    retStr = Me.get項目８５()
                Case "項目８６"
                    retStr = Me.get項目８６()
                Case "項目８７"
                    retStr = Me.get項目８７()
                Case "項目８８"
                    retStr = Me.get項目８８()
                Case "項目８９"
                    retStr = Me.get項目８９()
                Case "項目９０"
                    retStr = Me.get項目９０()
                Case "項目９１"
                    retStr = Me.get項目９１()
                Case "項目９２"
                    retStr = Me.get項目９２()
                Case "項目９３"
                    retStr = Me.get項目９３()
                Case "項目９４"
                    retStr = Me.get項目９４()
                Case "項目９５"
                    retStr = Me.get項目９５()
                Case "項目９６"
                    retStr = Me.get項目９６()
                Case "項目９７"
                    retStr = Me.get項目９７()
                Case "項目９８"
                    retStr = Me.get項目９８()
                Case "項目９９"
                    retStr = Me.get項目９９()
                ' The highest key is "項目１００"; "項目１０１" or any other unlisted text falls through to
                ' the initial "".
                Case "項目１００"
                    retStr = Me.get項目１００()
            End Select

            ' Returns the matched value, or the initial "" when nothing matched, so an empty
            ' stored value and an unknown key cannot be told apart by the caller.
            Return retStr
        End Function

    End Class

End Namespace
