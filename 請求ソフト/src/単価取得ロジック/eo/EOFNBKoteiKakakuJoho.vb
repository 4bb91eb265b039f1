' Holds a flat record of key values, their display names, amounts and spare slots, each kept in a
' private String field behind an Overridable get/set pair. Text items pass straight through. Items
' exposed as Integer or Long are still stored as text: each numeric setter converts the number to
' its string form on assignment, and each numeric getter parses that text back on every call,
' yielding 0 when parsing fails. Because the fields are private and only these setters write them,
' a numeric getter returns 0 in practice only for an item that was never set. Clone produces a
' field-by-field copy that callers can reach either typed or through ICloneable.
Namespace 単価取得ロジック.eo
    ''' <summary>
    ''' ★★★　文字項目は文字列型。　数字項目も全て文字列型であること ★★★
    ''' 動作確認のため、一時的にクローン・メソッドを追加
    ''' </summary>
    Public Class EOFNBKoteiKakakuJoho
        Implements ICloneable

        ''' <summary>
        ''' Returns a typed copy made by MemberwiseClone, so each field of the new object refers to
        ''' the same string as the source. Strings cannot be changed in place and every setter
        ''' replaces the field's reference, so calling a setter on the copy leaves the original
        ''' untouched, and the reverse also holds. A subclass instance is copied as that subclass,
        ''' because MemberwiseClone keeps the runtime type, which is also why the DirectCast to this
        ''' class succeeds.
        ''' </summary>
        Public Function Clone() As EOFNBKoteiKakakuJoho
            Return DirectCast(MemberwiseClone(), EOFNBKoteiKakakuJoho)
        End Function

        ''' <summary>
        ''' Private explicit implementation of ICloneable.Clone that forwards to the typed Clone, so
        ''' code holding only an ICloneable gets the same copy but must cast the Object result back
        ''' itself; keeping the two separate lets the public Clone return the concrete type.
        ''' </summary>
        Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
            Return Me.Clone()
        End Function


        ''' <summary>
        ''' Key and classification items; these and their display-name counterparts below are plain
        ''' text with no checks, so Nothing or an empty string is stored and returned as given.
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
        Private KEY_月指数 As String
        ''' <summary>
        ''' Display-name items, paired by name with the classification items above; nothing in this
        ''' class keeps a name in step with its item, so each pair must be set separately.
        ''' </summary>
        Private KEY_改正区分名称 As String
        Private KEY_公定価格算定種別名称 As String
        Private KEY_認定区分名称 As String
        Private KEY_年齢区分名称 As String
        Private KEY_保育必要量区分名称 As String
        Private KEY_年齢調整区分名称 As String
        Private KEY_従業員枠区分名称 As String
        Private KEY_障害児区分名称 As String
        ''' <summary>
        ''' From here to 合計額２, and again for the ＰＫＧ数値予備 items, the text holds a number written by a
        ''' numeric setter; it is Nothing until that setter is first called.
        ''' </summary>
        Private KEY_従業員枠係数 As String
        Private KEY_基本部分額係数適用前 As String
        Private KEY_基本部分 As String
        Private KEY_加算部分１ As String
        Private KEY_加算部分１初日加算 As String
        Private KEY_加算部分１通常加算 As String
        Private KEY_調整部分加算 As String
        Private KEY_調整部分減算 As String
        Private KEY_定員超過調整 As String
        Private KEY_加算部分２初日加算 As String
        Private KEY_加算部分２通常加算 As String
        Private KEY_合計額１ As String
        Private KEY_合計額２ As String
        ''' <summary>
        ''' Spare text slots handled exactly like the other text items; no conversion is applied.
        ''' </summary>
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
        ''' Spare numeric slots, stored as text and read back as Long in the same way as the amounts
        ''' above.
        ''' </summary>
        Private KEY_ＰＫＧ数値予備０１ As String
        Private KEY_ＰＫＧ数値予備０２ As String
        Private KEY_ＰＫＧ数値予備０３ As String
        Private KEY_ＰＫＧ数値予備０４ As String
        Private KEY_ＰＫＧ数値予備０５ As String
        ''' <summary>
        ''' Further spare text slots, returned as stored.
        ''' </summary>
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
        ''' Update date, time and staff-number items are kept as plain text; no format is imposed
        ''' here, so whatever string the caller supplies is returned unchanged.
        ''' </summary>
        Private KEY_更新年月日 As String
        Private KEY_更新時刻 As String
        Private KEY_更新者職員番号 As String

        ''' <summary>
        ''' Each text getter returns the field's current reference as is, with no trimming or
        ''' defaulting, so an item never set comes back as Nothing rather than an empty string.
        ''' </summary>
        Public Overridable Function get事業コード() As String
            Return KEY_事業コード
        End Function
        Public Overridable Sub set事業コード(pVal As String)
            KEY_事業コード = pVal
        End Sub
        Public Overridable Function get年度() As String
            Return KEY_年度
        End Function
        Public Overridable Sub set年度(pVal As String)
            KEY_年度 = pVal
        End Sub
        Public Overridable Function get改正区分() As String
            Return KEY_改正区分
        End Function
        Public Overridable Sub set改正区分(pVal As String)
            KEY_改正区分 = pVal
        End Sub
        Public Overridable Function get保育所コード() As String
            Return KEY_保育所コード
        End Function
        Public Overridable Sub set保育所コード(pVal As String)
            KEY_保育所コード = pVal
        End Sub
        Public Overridable Function get公定価格算定種別() As String
            Return KEY_公定価格算定種別
        End Function
        Public Overridable Sub set公定価格算定種別(pVal As String)
            KEY_公定価格算定種別 = pVal
        End Sub
        Public Overridable Function get月() As String
            Return KEY_月
        End Function
        Public Overridable Sub set月(pVal As String)
            KEY_月 = pVal
        End Sub
        Public Overridable Function get認定区分() As String
            Return KEY_認定区分
        End Function
        Public Overridable Sub set認定区分(pVal As String)
            KEY_認定区分 = pVal
        End Sub
        Public Overridable Function get年齢区分() As String
            Return KEY_年齢区分
        End Function
        Public Overridable Sub set年齢区分(pVal As String)
            KEY_年齢区分 = pVal
        End Sub
        Public Overridable Function get保育必要量区分() As String
            Return KEY_保育必要量区分
        End Function
        Public Overridable Sub set保育必要量区分(pVal As String)
            KEY_保育必要量区分 = pVal
        End Sub
        Public Overridable Function get年齢調整区分() As String
            Return KEY_年齢調整区分
        End Function
        Public Overridable Sub set年齢調整区分(pVal As String)
            KEY_年齢調整区分 = pVal
        End Sub
        Public Overridable Function get従業員枠区分() As String
            Return KEY_従業員枠区分
        End Function
        Public Overridable Sub set従業員枠区分(pVal As String)
            KEY_従業員枠区分 = pVal
        End Sub
        Public Overridable Function get障害児区分() As String
            Return KEY_障害児区分
        End Function
        Public Overridable Sub set障害児区分(pVal As String)
            KEY_障害児区分 = pVal
        End Sub
        Public Overridable Function get月指数() As String
            Return KEY_月指数
        End Function
        Public Overridable Sub set月指数(pVal As String)
            KEY_月指数 = pVal
        End Sub
        Public Overridable Function get改正区分名称() As String
            Return KEY_改正区分名称
        End Function
        Public Overridable Sub set改正区分名称(pVal As String)
            KEY_改正区分名称 = pVal
        End Sub
        Public Overridable Function get公定価格算定種別名称() As String
            Return KEY_公定価格算定種別名称
        End Function
        Public Overridable Sub set公定価格算定種別名称(pVal As String)
            KEY_公定価格算定種別名称 = pVal
        End Sub
        Public Overridable Function get認定区分名称() As String
            Return KEY_認定区分名称
        End Function
        Public Overridable Sub set認定区分名称(pVal As String)
            KEY_認定区分名称 = pVal
        End Sub
        Public Overridable Function get年齢区分名称() As String
            Return KEY_年齢区分名称
        End Function
        Public Overridable Sub set年齢区分名称(pVal As String)
            KEY_年齢区分名称 = pVal
        End Sub
        Public Overridable Function get保育必要量区分名称() As String
            Return KEY_保育必要量区分名称
        End Function
        Public Overridable Sub set保育必要量区分名称(pVal As String)
            KEY_保育必要量区分名称 = pVal
        End Sub
        Public Overridable Function get年齢調整区分名称() As String
            Return KEY_年齢調整区分名称
        End Function
        Public Overridable Sub set年齢調整区分名称(pVal As String)
            KEY_年齢調整区分名称 = pVal
        End Sub
        Public Overridable Function get従業員枠区分名称() As String
            Return KEY_従業員枠区分名称
        End Function
        Public Overridable Sub set従業員枠区分名称(pVal As String)
            KEY_従業員枠区分名称 = pVal
        End Sub
        Public Overridable Function get障害児区分名称() As String
            Return KEY_障害児区分名称
        End Function
        Public Overridable Sub set障害児区分名称(pVal As String)
            KEY_障害児区分名称 = pVal
        End Sub
        ''' <summary>
        ''' Parses the stored text as a 32-bit integer on each call; ret starts at 0 and the empty
        ''' Catch swallows every failure, so Nothing, empty, non-numeric or out-of-range text all
        ''' yield 0. Example: after set従業員枠係数(12) the field holds "12" and this returns 12; on a
        ''' fresh object the field is Nothing, Integer.Parse throws, and 0 comes back. A caller
        ''' cannot tell an unset item from a stored 0.
        ''' </summary>
        Public Overridable Function get従業員枠係数() As Integer
            Dim ret As Integer
            Try
                ret = Integer.Parse(KEY_従業員枠係数)
            Catch ex As Exception
            End Try
            ' Reached with the parsed value, or with 0 left in place when Parse threw before ret
            ' was assigned.
            Return ret
        End Function
        ''' <summary>
        ''' Assigning an Integer to the String field relies on implicit conversion, which compiles
        ''' only with Option Strict Off; the stored text is the number's decimal form, so 12 becomes
        ''' "12", which the getter above parses back.
        ''' </summary>
        Public Overridable Sub set従業員枠係数(pVal As Integer)
            KEY_従業員枠係数 = pVal
        End Sub
        ''' <summary>
        ''' Same parse-or-0 pattern as above but with Long.Parse, so values beyond the 32-bit range
        ''' round-trip. Example: set基本部分額係数適用前(3000000000) stores "3000000000" and this returns
        ''' 3000000000, whereas the Integer getter above would fail on that text and give 0.
        ''' </summary>
        Public Overridable Function get基本部分額係数適用前() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_基本部分額係数適用前)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        ''' <summary>
        ''' Converts the Long to its string form on assignment; the number itself is not kept, so
        ''' every read pays for a fresh parse.
        ''' </summary>
        Public Overridable Sub set基本部分額係数適用前(pVal As Long)
            KEY_基本部分額係数適用前 = pVal
        End Sub
        ''' <summary>
        ''' Each amount getter from here to 合計額２ follows the same rule: parse the text as Long, or
        ''' return 0 if Parse throws for any reason, including an item never set.
        ''' </summary>
        Public Overridable Function get基本部分() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_基本部分)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        ''' <summary>
        ''' Negative amounts round-trip too: set基本部分(-500) stores "-500", which Long.Parse accepts
        ''' because a leading sign is allowed by default.
        ''' </summary>
        Public Overridable Sub set基本部分(pVal As Long)
            KEY_基本部分 = pVal
        End Sub
        Public Overridable Function get加算部分１() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_加算部分１)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set加算部分１(pVal As Long)
            KEY_加算部分１ = pVal
        End Sub
        Public Overridable Function get加算部分１初日加算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_加算部分１初日加算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set加算部分１初日加算(pVal As Long)
            KEY_加算部分１初日加算 = pVal
        End Sub
        Public Overridable Function get加算部分１通常加算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_加算部分１通常加算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set加算部分１通常加算(pVal As Long)
            KEY_加算部分１通常加算 = pVal
        End Sub
        Public Overridable Function get調整部分加算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_調整部分加算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set調整部分加算(pVal As Long)
            KEY_調整部分加算 = pVal
        End Sub
        ''' <summary>
        ''' Returns the stored value as a Long with no sign applied; how it is combined with other
        ''' amounts is left to the caller, since this class does no arithmetic between items.
        ''' </summary>
        Public Overridable Function get調整部分減算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_調整部分減算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set調整部分減算(pVal As Long)
            KEY_調整部分減算 = pVal
        End Sub
        Public Overridable Function get定員超過調整() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_定員超過調整)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set定員超過調整(pVal As Long)
            KEY_定員超過調整 = pVal
        End Sub
        Public Overridable Function get加算部分２初日加算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_加算部分２初日加算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set加算部分２初日加算(pVal As Long)
            KEY_加算部分２初日加算 = pVal
        End Sub
        Public Overridable Function get加算部分２通常加算() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_加算部分２通常加算)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set加算部分２通常加算(pVal As Long)
            KEY_加算部分２通常加算 = pVal
        End Sub
        ''' <summary>
        ''' Returned as stored, not computed: this class never sums the parts above, so 合計額１ and
        ''' 合計額２ reflect only what was last passed to their setters and can disagree with the
        ''' individual amounts.
        ''' </summary>
        Public Overridable Function get合計額１() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_合計額１)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set合計額１(pVal As Long)
            KEY_合計額１ = pVal
        End Sub
        Public Overridable Function get合計額２() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_合計額２)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub set合計額２(pVal As Long)
            KEY_合計額２ = pVal
        End Sub
        ''' <summary>
        ''' Spare text getters and setters, like the other text items, store and return the
        ''' reference unchanged.
        ''' </summary>
        Public Overridable Function getＰＫＧ予備０１() As String
            Return KEY_ＰＫＧ予備０１
        End Function
        Public Overridable Sub setＰＫＧ予備０１(pVal As String)
            KEY_ＰＫＧ予備０１ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０２() As String
            Return KEY_ＰＫＧ予備０２
        End Function
        Public Overridable Sub setＰＫＧ予備０２(pVal As String)
            KEY_ＰＫＧ予備０２ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０３() As String
            Return KEY_ＰＫＧ予備０３
        End Function
        Public Overridable Sub setＰＫＧ予備０３(pVal As String)
            KEY_ＰＫＧ予備０３ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０４() As String
            Return KEY_ＰＫＧ予備０４
        End Function
        Public Overridable Sub setＰＫＧ予備０４(pVal As String)
            KEY_ＰＫＧ予備０４ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０５() As String
            Return KEY_ＰＫＧ予備０５
        End Function
        Public Overridable Sub setＰＫＧ予備０５(pVal As String)
            KEY_ＰＫＧ予備０５ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０６() As String
            Return KEY_ＰＫＧ予備０６
        End Function
        Public Overridable Sub setＰＫＧ予備０６(pVal As String)
            KEY_ＰＫＧ予備０６ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０７() As String
            Return KEY_ＰＫＧ予備０７
        End Function
        Public Overridable Sub setＰＫＧ予備０７(pVal As String)
            KEY_ＰＫＧ予備０７ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０８() As String
            Return KEY_ＰＫＧ予備０８
        End Function
        Public Overridable Sub setＰＫＧ予備０８(pVal As String)
            KEY_ＰＫＧ予備０８ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備０９() As String
            Return KEY_ＰＫＧ予備０９
        End Function
        Public Overridable Sub setＰＫＧ予備０９(pVal As String)
            KEY_ＰＫＧ予備０９ = pVal
        End Sub
        Public Overridable Function getＰＫＧ予備１０() As String
            Return KEY_ＰＫＧ予備１０
        End Function
        Public Overridable Sub setＰＫＧ予備１０(pVal As String)
            KEY_ＰＫＧ予備１０ = pVal
        End Sub
        ''' <summary>
        ''' Same parse-or-0 rule as the amounts; an unset spare numeric slot reads as 0.
        ''' </summary>
        Public Overridable Function getＰＫＧ数値予備０１() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_ＰＫＧ数値予備０１)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        ''' <summary>
        ''' Stores the Long as its decimal text, so 0 becomes "0", which reads back as 0 just like
        ''' an unset slot.
        ''' </summary>
        Public Overridable Sub setＰＫＧ数値予備０１(pVal As Long)
            KEY_ＰＫＧ数値予備０１ = pVal
        End Sub
        Public Overridable Function getＰＫＧ数値予備０２() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_ＰＫＧ数値予備０２)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub setＰＫＧ数値予備０２(pVal As Long)
            KEY_ＰＫＧ数値予備０２ = pVal
        End Sub
        Public Overridable Function getＰＫＧ数値予備０３() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_ＰＫＧ数値予備０３)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub setＰＫＧ数値予備０３(pVal As Long)
            KEY_ＰＫＧ数値予備０３ = pVal
        End Sub
        Public Overridable Function getＰＫＧ数値予備０４() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_ＰＫＧ数値予備０４)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub setＰＫＧ数値予備０４(pVal As Long)
            KEY_ＰＫＧ数値予備０４ = pVal
        End Sub
        Public Overridable Function getＰＫＧ数値予備０５() As Long
            Dim ret As Long
            Try
                ret = Long.Parse(KEY_ＰＫＧ数値予備０５)
            Catch ex As Exception
            End Try
            Return ret
        End Function
        Public Overridable Sub setＰＫＧ数値予備０５(pVal As Long)
            KEY_ＰＫＧ数値予備０５ = pVal
        End Sub
        ''' <summary>
        ''' Pass-through accessors for the spare text slots; Nothing stays Nothing.
        ''' </summary>
        Public Overridable Function get予備０１() As String
            Return KEY_予備０１
        End Function
        Public Overridable Sub set予備０１(pVal As String)
            KEY_予備０１ = pVal
        End Sub
        Public Overridable Function get予備０２() As String
            Return KEY_予備０２
        End Function
        Public Overridable Sub set予備０２(pVal As String)
            KEY_予備０２ = pVal
        End Sub
        Public Overridable Function get予備０３() As String
            Return KEY_予備０３
        End Function
        Public Overridable Sub set予備０３(pVal As String)
            KEY_予備０３ = pVal
        End Sub
        Public Overridable Function get予備０４() As String
            Return KEY_予備０４
        End Function
        Public Overridable Sub set予備０４(pVal As String)
            KEY_予備０４ = pVal
        End Sub
        Public Overridable Function get予備０５() As String
            Return KEY_予備０５
        End Function
        Public Overridable Sub set予備０５(pVal As String)
            KEY_予備０５ = pVal
        End Sub
        Public Overridable Function get予備０６() As String
            Return KEY_予備０６
        End Function
        Public Overridable Sub set予備０６(pVal As String)
            KEY_予備０６ = pVal
        End Sub
        Public Overridable Function get予備０７() As String
            Return KEY_予備０７
        End Function
        Public Overridable Sub set予備０７(pVal As String)
            KEY_予備０７ = pVal
        End Sub
        Public Overridable Function get予備０８() As String
            Return KEY_予備０８
        End Function
        Public Overridable Sub set予備０８(pVal As String)
            KEY_予備０８ = pVal
        End Sub
        Public Overridable Function get予備０９() As String
            Return KEY_予備０９
        End Function
        Public Overridable Sub set予備０９(pVal As String)
            KEY_予備０９ = pVal
        End Sub
        Public Overridable Function get予備１０() As String
            Return KEY_予備１０
        End Function
        Public Overridable Sub set予備１０(pVal As String)
            KEY_予備１０ = pVal
        End Sub
        ''' <summary>
        ''' Returns the update date exactly as stored; nothing here parses it into a date value, so
        ''' any format checks belong to the caller.
        ''' </summary>
        Public Overridable Function get更新年月日() As String
            Return KEY_更新年月日
        End Function
        Public Overridable Sub set更新年月日(pVal As String)
            KEY_更新年月日 = pVal
        End Sub
        Public Overridable Function get更新時刻() As String
            Return KEY_更新時刻
        End Function
        Public Overridable Sub set更新時刻(pVal As String)
            KEY_更新時刻 = pVal
        End Sub
        Public Overridable Function get更新者職員番号() As String
            Return KEY_更新者職員番号
        End Function
        ''' <summary>
        ''' Like every other accessor this setter is Overridable, so a subclass can add validation
        ''' or change storage for any item without altering the shared parse-or-0 behaviour of the
        ''' base getters.
        ''' </summary>
        Public Overridable Sub set更新者職員番号(pVal As String)
            KEY_更新者職員番号 = pVal
        End Sub
    End Class
End Namespace
