' Holds one record as a flat set of private string fields, each exposed through an Overridable
' get/set pair, so the object only stores and returns values and enforces no rules among them.
' Seven of the values are handed out as Long: their setters store the number as text and their
' getters parse it back, turning any unparseable text into 0. Every field starts as Nothing, so a
' string getter returns Nothing until its setter has run. Clone gives a field-by-field copy that
' callers can change without touching the original.
Option Explicit On
Namespace 単価取得ロジック.eo
''' <summary>
''' Mutable value holder with no constructor logic. Callers fill it through the setters in any
''' order, and no method checks that fields are set or consistent with each other.
''' </summary>
Public Class EOFNBKoteiChoseiJoho
	Implements ICloneable

	''' <summary>
	''' The string fields from here down to the last one are never initialised here, so each stays
	''' Nothing until its setter is called.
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
	Private KEY_改正区分名称 As String
	Private KEY_公定価格算定種別名称 As String
	Private KEY_認定区分名称 As String
	Private KEY_年齢区分名称 As String
	Private KEY_保育必要量区分名称 As String
	Private KEY_年齢調整区分名称 As String
	Private KEY_従業員枠区分名称 As String
	Private KEY_障害児区分名称 As String
	Private KEY_保育所変数種別名称 As String
	''' <summary>
	''' Numeric by use but stored as text. Only set加算調整額 writes it, as the digits of a Long, and
	''' get加算調整額 parses it back. The same pattern covers 減算調整額 and the ＰＫＧ数値予備 fields.
	''' </summary>
	Private KEY_加算調整額 As String
	Private KEY_減算調整額 As String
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
	''' Text backing for a Long-valued pair. An unset field reads back as 0 through its getter, so a
	''' stored zero and a field never set look the same to callers.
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
	''' The last three fields are plain strings with no format check, so any text, including
	''' Nothing, is stored as given.
	''' </summary>
	Private KEY_更新年月日 As String
	Private KEY_更新時刻 As String
	Private KEY_更新者職員番号 As String

	''' <summary>
	''' MemberwiseClone copies every field reference into a new instance. Because .NET strings are
	''' immutable, calling a setter on the copy replaces its own reference and leaves the original
	''' unchanged. Subclasses that add reference-type fields would share those objects between the
	''' copies.
	''' </summary>
	Public Function Clone() As EOFNBKoteiChoseiJoho
		Return CType(Me.MemberwiseClone(), EOFNBKoteiChoseiJoho)
	End Function

	''' <summary>
	''' Explicit ICloneable implementation that forwards to the typed Clone. Callers holding the
	''' interface get the same copy, boxed as Object.
	''' </summary>
	Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
		Return Me.Clone()
	End Function

	''' <summary>
	''' Plain accessor pattern used by every string pair below: the getter returns the stored
	''' reference unchanged and the setter overwrites it. Being Overridable, a subclass can
	''' intercept any single field.
	''' </summary>
	Public Overridable Function get事業コード( ) As String
		return KEY_事業コード
	End Function

	Public Overridable Sub set事業コード( ByVal pVal As String )
		KEY_事業コード = pVal
	End Sub
	Public Overridable Function get年度( ) As String
		return KEY_年度
	End Function

	Public Overridable Sub set年度( ByVal pVal As String )
		KEY_年度 = pVal
	End Sub
	Public Overridable Function get改正区分( ) As String
		return KEY_改正区分
	End Function

	Public Overridable Sub set改正区分( ByVal pVal As String )
		KEY_改正区分 = pVal
	End Sub
	Public Overridable Function get保育所コード( ) As String
		return KEY_保育所コード
	End Function

	Public Overridable Sub set保育所コード( ByVal pVal As String )
		KEY_保育所コード = pVal
	End Sub
	Public Overridable Function get公定価格算定種別( ) As String
		return KEY_公定価格算定種別
	End Function

	Public Overridable Sub set公定価格算定種別( ByVal pVal As String )
		KEY_公定価格算定種別 = pVal
	End Sub
	Public Overridable Function get月( ) As String
		return KEY_月
	End Function

	Public Overridable Sub set月( ByVal pVal As String )
		KEY_月 = pVal
	End Sub
	Public Overridable Function get認定区分( ) As String
		return KEY_認定区分
	End Function

	Public Overridable Sub set認定区分( ByVal pVal As String )
		KEY_認定区分 = pVal
	End Sub
	Public Overridable Function get年齢区分( ) As String
		return KEY_年齢区分
	End Function

	Public Overridable Sub set年齢区分( ByVal pVal As String )
		KEY_年齢区分 = pVal
	End Sub
	Public Overridable Function get保育必要量区分( ) As String
		return KEY_保育必要量区分
	End Function

	Public Overridable Sub set保育必要量区分( ByVal pVal As String )
		KEY_保育必要量区分 = pVal
	End Sub
	Public Overridable Function get年齢調整区分( ) As String
		return KEY_年齢調整区分
	End Function

	Public Overridable Sub set年齢調整区分( ByVal pVal As String )
		KEY_年齢調整区分 = pVal
	End Sub
	Public Overridable Function get従業員枠区分( ) As String
		return KEY_従業員枠区分
	End Function

	Public Overridable Sub set従業員枠区分( ByVal pVal As String )
		KEY_従業員枠区分 = pVal
	End Sub
	Public Overridable Function get障害児区分( ) As String
		return KEY_障害児区分
	End Function

	Public Overridable Sub set障害児区分( ByVal pVal As String )
		KEY_障害児区分 = pVal
	End Sub
	Public Overridable Function get保育所変数種別( ) As String
		return KEY_保育所変数種別
	End Function

	Public Overridable Sub set保育所変数種別( ByVal pVal As String )
		KEY_保育所変数種別 = pVal
	End Sub
	Public Overridable Function get月指数( ) As String
		return KEY_月指数
	End Function

	Public Overridable Sub set月指数( ByVal pVal As String )
		KEY_月指数 = pVal
	End Sub
	Public Overridable Function get改正区分名称( ) As String
		return KEY_改正区分名称
	End Function

	Public Overridable Sub set改正区分名称( ByVal pVal As String )
		KEY_改正区分名称 = pVal
	End Sub
	Public Overridable Function get公定価格算定種別名称( ) As String
		return KEY_公定価格算定種別名称
	End Function

	Public Overridable Sub set公定価格算定種別名称( ByVal pVal As String )
		KEY_公定価格算定種別名称 = pVal
	End Sub
	Public Overridable Function get認定区分名称( ) As String
		return KEY_認定区分名称
	End Function

	Public Overridable Sub set認定区分名称( ByVal pVal As String )
		KEY_認定区分名称 = pVal
	End Sub
	Public Overridable Function get年齢区分名称( ) As String
		return KEY_年齢区分名称
	End Function

	Public Overridable Sub set年齢区分名称( ByVal pVal As String )
		KEY_年齢区分名称 = pVal
	End Sub
	Public Overridable Function get保育必要量区分名称( ) As String
		return KEY_保育必要量区分名称
	End Function

	Public Overridable Sub set保育必要量区分名称( ByVal pVal As String )
		KEY_保育必要量区分名称 = pVal
	End Sub
	Public Overridable Function get年齢調整区分名称( ) As String
		return KEY_年齢調整区分名称
	End Function

	Public Overridable Sub set年齢調整区分名称( ByVal pVal As String )
		KEY_年齢調整区分名称 = pVal
	End Sub
	Public Overridable Function get従業員枠区分名称( ) As String
		return KEY_従業員枠区分名称
	End Function

	Public Overridable Sub set従業員枠区分名称( ByVal pVal As String )
		KEY_従業員枠区分名称 = pVal
	End Sub
	Public Overridable Function get障害児区分名称( ) As String
		return KEY_障害児区分名称
	End Function

	Public Overridable Sub set障害児区分名称( ByVal pVal As String )
		KEY_障害児区分名称 = pVal
	End Sub
	Public Overridable Function get保育所変数種別名称( ) As String
		return KEY_保育所変数種別名称
	End Function

	Public Overridable Sub set保育所変数種別名称( ByVal pVal As String )
		KEY_保育所変数種別名称 = pVal
	End Sub
	''' <summary>
	''' Converts the stored text to a Long on each call rather than caching it, so the result always
	''' reflects the latest setter call.
	''' </summary>
	Public Overridable Function get加算調整額( ) As Long
		Dim ret As Long
		Try
			' Long.Parse uses the current culture and the default integer style, which allows
			' surrounding whitespace and a leading sign. For example, " -150 " gives -150, while
			' "1,000" is rejected because group separators are not allowed in that style.
			ret = Long.Parse(KEY_加算調整額)
		Catch ex As Exception
		End Try
		' ret starts at 0, so any failure caught above returns 0. That covers Nothing
		' (ArgumentNullException), non-numeric text such as "abc" (FormatException), and values
		' beyond the Long range (OverflowException).
		Return ret
	End Function

	''' <summary>
	''' CStr writes the Long as plain digits with an optional minus sign, which Long.Parse reads
	''' back exactly. For example, 1234 is stored as "1234" and returned as 1234, and -5 round-trips
	''' as "-5".
	''' </summary>
	Public Overridable Sub set加算調整額( ByVal pVal As Long )
		KEY_加算調整額 = CStr(pVal)
	End Sub
	''' <summary>
	''' Same parse-or-zero rule as get加算調整額. A stored "12x" returns 0 with no error raised, so a
	''' caller cannot tell bad data from a real zero.
	''' </summary>
	Public Overridable Function get減算調整額( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_減算調整額)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	''' <summary>
	''' Replaces whatever text was there, so a later get returns this exact number.
	''' </summary>
	Public Overridable Sub set減算調整額( ByVal pVal As Long )
		KEY_減算調整額 = CStr(pVal)
	End Sub
	''' <summary>
	''' The five 根拠内容名称 pairs and the five 根拠内容 pairs below are independent strings. Nothing in this
	''' class pairs a name with its content or checks that both are set.
	''' </summary>
	Public Overridable Function get根拠内容名称０１( ) As String
		return KEY_根拠内容名称０１
	End Function

	Public Overridable Sub set根拠内容名称０１( ByVal pVal As String )
		KEY_根拠内容名称０１ = pVal
	End Sub
	Public Overridable Function get根拠内容名称０２( ) As String
		return KEY_根拠内容名称０２
	End Function

	Public Overridable Sub set根拠内容名称０２( ByVal pVal As String )
		KEY_根拠内容名称０２ = pVal
	End Sub
	Public Overridable Function get根拠内容名称０３( ) As String
		return KEY_根拠内容名称０３
	End Function

	Public Overridable Sub set根拠内容名称０３( ByVal pVal As String )
		KEY_根拠内容名称０３ = pVal
	End Sub
	Public Overridable Function get根拠内容名称０４( ) As String
		return KEY_根拠内容名称０４
	End Function

	Public Overridable Sub set根拠内容名称０４( ByVal pVal As String )
		KEY_根拠内容名称０４ = pVal
	End Sub
	Public Overridable Function get根拠内容名称０５( ) As String
		return KEY_根拠内容名称０５
	End Function

	Public Overridable Sub set根拠内容名称０５( ByVal pVal As String )
		KEY_根拠内容名称０５ = pVal
	End Sub
	Public Overridable Function get根拠内容０１( ) As String
		return KEY_根拠内容０１
	End Function

	Public Overridable Sub set根拠内容０１( ByVal pVal As String )
		KEY_根拠内容０１ = pVal
	End Sub
	Public Overridable Function get根拠内容０２( ) As String
		return KEY_根拠内容０２
	End Function

	Public Overridable Sub set根拠内容０２( ByVal pVal As String )
		KEY_根拠内容０２ = pVal
	End Sub
	Public Overridable Function get根拠内容０３( ) As String
		return KEY_根拠内容０３
	End Function

	Public Overridable Sub set根拠内容０３( ByVal pVal As String )
		KEY_根拠内容０３ = pVal
	End Sub
	Public Overridable Function get根拠内容０４( ) As String
		return KEY_根拠内容０４
	End Function

	Public Overridable Sub set根拠内容０４( ByVal pVal As String )
		KEY_根拠内容０４ = pVal
	End Sub
	Public Overridable Function get根拠内容０５( ) As String
		return KEY_根拠内容０５
	End Function

	Public Overridable Sub set根拠内容０５( ByVal pVal As String )
		KEY_根拠内容０５ = pVal
	End Sub
	''' <summary>
	''' The ＰＫＧ予備 pairs are plain pass-through strings. Unlike the ＰＫＧ数値予備 pairs further down, their
	''' text is never parsed.
	''' </summary>
	Public Overridable Function getＰＫＧ予備０１( ) As String
		return KEY_ＰＫＧ予備０１
	End Function

	Public Overridable Sub setＰＫＧ予備０１( ByVal pVal As String )
		KEY_ＰＫＧ予備０１ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０２( ) As String
		return KEY_ＰＫＧ予備０２
	End Function

	Public Overridable Sub setＰＫＧ予備０２( ByVal pVal As String )
		KEY_ＰＫＧ予備０２ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０３( ) As String
		return KEY_ＰＫＧ予備０３
	End Function

	Public Overridable Sub setＰＫＧ予備０３( ByVal pVal As String )
		KEY_ＰＫＧ予備０３ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０４( ) As String
		return KEY_ＰＫＧ予備０４
	End Function

	Public Overridable Sub setＰＫＧ予備０４( ByVal pVal As String )
		KEY_ＰＫＧ予備０４ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０５( ) As String
		return KEY_ＰＫＧ予備０５
	End Function

	Public Overridable Sub setＰＫＧ予備０５( ByVal pVal As String )
		KEY_ＰＫＧ予備０５ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０６( ) As String
		return KEY_ＰＫＧ予備０６
	End Function

	Public Overridable Sub setＰＫＧ予備０６( ByVal pVal As String )
		KEY_ＰＫＧ予備０６ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０７( ) As String
		return KEY_ＰＫＧ予備０７
	End Function

	Public Overridable Sub setＰＫＧ予備０７( ByVal pVal As String )
		KEY_ＰＫＧ予備０７ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０８( ) As String
		return KEY_ＰＫＧ予備０８
	End Function

	Public Overridable Sub setＰＫＧ予備０８( ByVal pVal As String )
		KEY_ＰＫＧ予備０８ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備０９( ) As String
		return KEY_ＰＫＧ予備０９
	End Function

	Public Overridable Sub setＰＫＧ予備０９( ByVal pVal As String )
		KEY_ＰＫＧ予備０９ = pVal
	End Sub
	Public Overridable Function getＰＫＧ予備１０( ) As String
		return KEY_ＰＫＧ予備１０
	End Function

	Public Overridable Sub setＰＫＧ予備１０( ByVal pVal As String )
		KEY_ＰＫＧ予備１０ = pVal
	End Sub
	''' <summary>
	''' Parse-or-zero getter: Nothing, empty text, text with decimals such as "3.5", or anything
	''' else Long.Parse rejects yields 0 instead of an exception.
	''' </summary>
	Public Overridable Function getＰＫＧ数値予備０１( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０１)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	''' <summary>
	''' Only route by which these numeric fields get text in this class, so values written through
	''' here always parse back successfully.
	''' </summary>
	Public Overridable Sub setＰＫＧ数値予備０１( ByVal pVal As Long )
		KEY_ＰＫＧ数値予備０１ = CStr(pVal)
	End Sub
	Public Overridable Function getＰＫＧ数値予備０２( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０２)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０２( ByVal pVal As Long )
		KEY_ＰＫＧ数値予備０２ = CStr(pVal)
	End Sub
	''' <summary>
	''' Follows the same parse-or-zero rule as the other ＰＫＧ数値予備 getters, returning 0 for any text
	''' Long.Parse rejects.
	''' </summary>
	Public Overridable Function getＰＫＧ数値予備０３( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０３)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０３( ByVal pVal As Long )
		KEY_ＰＫＧ数値予備０３ = CStr(pVal)
	End Sub
	Public Overridable Function getＰＫＧ数値予備０４( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０４)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０４( ByVal pVal As Long )
		KEY_ＰＫＧ数値予備０４ = CStr(pVal)
	End Sub
	''' <summary>
	''' Last of the parse-or-zero getters. A value written by setＰＫＧ数値予備０５, including Long.MaxValue,
	''' reads back unchanged.
	''' </summary>
	Public Overridable Function getＰＫＧ数値予備０５( ) As Long
		Dim ret As Long
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０５)
		Catch ex As Exception
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０５( ByVal pVal As Long )
		KEY_ＰＫＧ数値予備０５ = CStr(pVal)
	End Sub
	''' <summary>
	''' The ten 予備 pairs are free-form strings with no parsing, so any text, including Nothing,
	''' round-trips unchanged.
	''' </summary>
	Public Overridable Function get予備０１( ) As String
		return KEY_予備０１
	End Function

	Public Overridable Sub set予備０１( ByVal pVal As String )
		KEY_予備０１ = pVal
	End Sub
	Public Overridable Function get予備０２( ) As String
		return KEY_予備０２
	End Function

	Public Overridable Sub set予備０２( ByVal pVal As String )
		KEY_予備０２ = pVal
	End Sub
	Public Overridable Function get予備０３( ) As String
		return KEY_予備０３
	End Function

	Public Overridable Sub set予備０３( ByVal pVal As String )
		KEY_予備０３ = pVal
	End Sub
	Public Overridable Function get予備０４( ) As String
		return KEY_予備０４
	End Function

	Public Overridable Sub set予備０４( ByVal pVal As String )
		KEY_予備０４ = pVal
	End Sub
	Public Overridable Function get予備０５( ) As String
		return KEY_予備０５
	End Function

	Public Overridable Sub set予備０５( ByVal pVal As String )
		KEY_予備０５ = pVal
	End Sub
	Public Overridable Function get予備０６( ) As String
		return KEY_予備０６
	End Function

	Public Overridable Sub set予備０６( ByVal pVal As String )
		KEY_予備０６ = pVal
	End Sub
	Public Overridable Function get予備０７( ) As String
		return KEY_予備０７
	End Function

	Public Overridable Sub set予備０７( ByVal pVal As String )
		KEY_予備０７ = pVal
	End Sub
	Public Overridable Function get予備０８( ) As String
		return KEY_予備０８
	End Function

	Public Overridable Sub set予備０８( ByVal pVal As String )
		KEY_予備０８ = pVal
	End Sub
	Public Overridable Function get予備０９( ) As String
		return KEY_予備０９
	End Function

	Public Overridable Sub set予備０９( ByVal pVal As String )
		KEY_予備０９ = pVal
	End Sub
	Public Overridable Function get予備１０( ) As String
		return KEY_予備１０
	End Function

	Public Overridable Sub set予備１０( ByVal pVal As String )
		KEY_予備１０ = pVal
	End Sub
	''' <summary>
	''' Returned exactly as stored. No date format is checked or converted here, so any validation
	''' must happen in the caller.
	''' </summary>
	Public Overridable Function get更新年月日( ) As String
		return KEY_更新年月日
	End Function

	Public Overridable Sub set更新年月日( ByVal pVal As String )
		KEY_更新年月日 = pVal
	End Sub
	''' <summary>
	''' Kept as text separately from 更新年月日. Nothing in this class combines the two or keeps them
	''' consistent.
	''' </summary>
	Public Overridable Function get更新時刻( ) As String
		return KEY_更新時刻
	End Function

	Public Overridable Sub set更新時刻( ByVal pVal As String )
		KEY_更新時刻 = pVal
	End Sub
	Public Overridable Function get更新者職員番号( ) As String
		return KEY_更新者職員番号
	End Function

	''' <summary>
	''' Last setter. Like the others, it has no side effects beyond replacing the field reference,
	''' so assignment order among setters does not matter.
	''' </summary>
	Public Overridable Sub set更新者職員番号( ByVal pVal As String )
		KEY_更新者職員番号 = pVal
	End Sub
End Class
End Namespace
