' Holds one flat record of values as private strings behind Overridable get/set pairs, and can be
' shallow-copied through ICloneable. Every field starts as Nothing from the empty constructor and
' is written only by its own setter or copied by Clone. Nine of the fields are exposed as Long:
' their setters store the number's decimal text, and their getters parse it back, turning any
' parse failure, including an unset field, into 0. All other fields pass through unchanged, so a
' value read back is exactly the reference last stored, Nothing included. No setter checks or
' normalises its input, and no call order is required.
Namespace 単価取得ロジック.eo
''' <summary>
''' Instances can be copied through the typed Clone or through the ICloneable interface; both paths
''' end in the same MemberwiseClone.
''' </summary>
Public Class ShiJoseiJoho 
	Implements System.ICloneable 

	''' <summary>
	''' Backing store for all accessors below. Every field is a String, even where the accessor pair
	''' is typed Long, so numeric values live here as text and are converted on each get and set.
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
	''' Stored as text but written only by set加算額, so it holds either Nothing or the digits of a
	''' Long. The same holds for the other amount fields and the numeric spare fields.
	''' </summary>
	Private KEY_加算額 As String
	Private KEY_処遇改善等加算額 As String
	Private KEY_加算額計 As String
	Private KEY_最終加算額 As String
	Private KEY_根拠内容名称０１ As String
	Private KEY_根拠内容名称０２ As String
	Private KEY_根拠内容名称０３ As String
	Private KEY_根拠内容名称０４ As String
	Private KEY_根拠内容名称０５ As String
	''' <summary>
	''' Unlike the amount fields above, the result fields have String accessors, so any number held
	''' in them is neither checked nor parsed here; callers convert it themselves.
	''' </summary>
	Private KEY_結果単価 As String
	Private KEY_結果処遇改善等単価 As String
	Private KEY_結果加算率 As String
	Private KEY_結果数量 As String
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
	Private KEY_ＰＫＧ数値予備０１ As String
	Private KEY_ＰＫＧ数値予備０２ As String
	Private KEY_ＰＫＧ数値予備０３ As String
	Private KEY_ＰＫＧ数値予備０４ As String
	Private KEY_ＰＫＧ数値予備０５ As String
	Private KEY_予備０１ As String
	Private KEY_予備０２ As String
	Private KEY_予備０３ As String
	Private KEY_予備０４ As String
	Private KEY_加算名 As String
	Private KEY_予備０６ As String
	Private KEY_予備０７ As String
	Private KEY_予備０８ As String
	Private KEY_画面入力値１ As String
	Private KEY_画面入力値２ As String
	Private KEY_更新年月日 As String
	Private KEY_更新時刻 As String
	Private KEY_更新者職員番号 As String


	''' <summary>
	''' Leaves every field Nothing, so until a value is set the String getters return Nothing and
	''' the Long getters return 0.
	''' </summary>
	Public Sub New()   
	End Sub


	''' <summary>
	''' MemberwiseClone copies each field reference into a new instance. All fields are immutable
	''' strings, and setters replace them rather than modify them, so later setter calls on the copy
	''' never show up in the original, and the reverse also holds.
	''' </summary>
	Public Function Clone() As ShiJoseiJoho
		Return MemberwiseClone()
	End Function


	''' <summary>
	''' Explicit ICloneable implementation. It delegates to the typed Clone, so code holding the
	''' object as ICloneable gets the same copy, returned as Object.
	''' </summary>
	Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
		Return Me.Clone()
	End Function


	''' <summary>
	''' Each String getter returns the stored reference as is. Each getter and setter is
	''' Overridable, so a subclass can change how a value is read or written without touching the
	''' private field.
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

	Public Overridable Function get保育所変数種別() As String
		Return KEY_保育所変数種別
	End Function

	Public Overridable Sub set保育所変数種別(pVal As String)
		KEY_保育所変数種別 = pVal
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

	Public Overridable Function get保育所変数種別名称() As String
		Return KEY_保育所変数種別名称
	End Function

	Public Overridable Sub set保育所変数種別名称(pVal As String)
		KEY_保育所変数種別名称 = pVal
	End Sub

	''' <summary>
	''' Long.Parse reads the stored text: after set加算額(1500) the field is "1500" and this returns
	''' 1500. If the field is still Nothing, Long.Parse throws and the catch returns ret, which is 0
	''' because assigning Nothing to a Long gives its default. A stored 0 and an unset field
	''' therefore both read as 0.
	''' </summary>
	Public Overridable Function get加算額() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_加算額)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	''' <summary>
	''' The Long is converted implicitly to its decimal text on assignment, so -250 is stored as
	''' "-250", which get加算額 parses back to -250.
	''' </summary>
	Public Overridable Sub set加算額(pVal As Long)
		KEY_加算額 = pVal
	End Sub

	''' <summary>
	''' Uses the same parse-or-0 pattern as get加算額, applied only to its own field; it neither reads
	''' nor adds in 加算額.
	''' </summary>
	Public Overridable Function get処遇改善等加算額() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_処遇改善等加算額)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub set処遇改善等加算額(pVal As Long)
		KEY_処遇改善等加算額 = pVal
	End Sub

	''' <summary>
	''' Reads back only what set加算額計 stored. It is not computed from 加算額 or 処遇改善等加算額, so keeping it
	''' consistent with them is up to the caller.
	''' </summary>
	Public Overridable Function get加算額計() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_加算額計)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub set加算額計(pVal As Long)
		KEY_加算額計 = pVal
	End Sub

	''' <summary>
	''' Also independent of the other amount fields: returns the parsed text from set最終加算額, or 0 if
	''' nothing has been set.
	''' </summary>
	Public Overridable Function get最終加算額() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_最終加算額)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub set最終加算額(pVal As Long)
		KEY_最終加算額 = pVal
	End Sub

	Public Overridable Function get根拠内容名称０１() As String
		Return KEY_根拠内容名称０１
	End Function

	Public Overridable Sub set根拠内容名称０１(pVal As String)
		KEY_根拠内容名称０１ = pVal
	End Sub

	Public Overridable Function get根拠内容名称０２() As String
		Return KEY_根拠内容名称０２
	End Function

	Public Overridable Sub set根拠内容名称０２(pVal As String)
		KEY_根拠内容名称０２ = pVal
	End Sub

	Public Overridable Function get根拠内容名称０３() As String
		Return KEY_根拠内容名称０３
	End Function

	Public Overridable Sub set根拠内容名称０３(pVal As String)
		KEY_根拠内容名称０３ = pVal
	End Sub

	Public Overridable Function get根拠内容名称０４() As String
		Return KEY_根拠内容名称０４
	End Function

	Public Overridable Sub set根拠内容名称０４(pVal As String)
		KEY_根拠内容名称０４ = pVal
	End Sub

	Public Overridable Function get根拠内容名称０５() As String
		Return KEY_根拠内容名称０５
	End Function

	Public Overridable Sub set根拠内容名称０５(pVal As String)
		KEY_根拠内容名称０５ = pVal
	End Sub

	''' <summary>
	''' Returned as stored text even when it holds a number. No parsing or defaulting to 0 happens
	''' here, so an unset value comes back as Nothing.
	''' </summary>
	Public Overridable Function get結果単価() As String
		Return KEY_結果単価
	End Function

	Public Overridable Sub set結果単価(pVal As String)
		KEY_結果単価 = pVal
	End Sub

	Public Overridable Function get結果処遇改善等単価() As String
		Return KEY_結果処遇改善等単価
	End Function

	Public Overridable Sub set結果処遇改善等単価(pVal As String)
		KEY_結果処遇改善等単価 = pVal
	End Sub

	Public Overridable Function get結果加算率() As String
		Return KEY_結果加算率
	End Function

	Public Overridable Sub set結果加算率(pVal As String)
		KEY_結果加算率 = pVal
	End Sub

	Public Overridable Function get結果数量() As String
		Return KEY_結果数量
	End Function

	Public Overridable Sub set結果数量(pVal As String)
		KEY_結果数量 = pVal
	End Sub

	Public Overridable Function get根拠内容０５() As String
		Return KEY_根拠内容０５
	End Function

	Public Overridable Sub set根拠内容０５(pVal As String)
		KEY_根拠内容０５ = pVal
	End Sub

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
	''' The numeric spare fields 01 to 05 use the same parse-or-0 pattern as the amount fields,
	''' while the ＰＫＧ予備 fields above are plain strings.
	''' </summary>
	Public Overridable Function getＰＫＧ数値予備０１() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０１)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	''' <summary>
	''' Stores the Long as text, and a later getＰＫＧ数値予備０１ returns the same number.
	''' </summary>
	Public Overridable Sub setＰＫＧ数値予備０１(pVal As Long)
		KEY_ＰＫＧ数値予備０１ = pVal
	End Sub

	Public Overridable Function getＰＫＧ数値予備０２() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０２)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０２(pVal As Long)
		KEY_ＰＫＧ数値予備０２ = pVal
	End Sub

	Public Overridable Function getＰＫＧ数値予備０３() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０３)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０３(pVal As Long)
		KEY_ＰＫＧ数値予備０３ = pVal
	End Sub

	Public Overridable Function getＰＫＧ数値予備０４() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０４)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	Public Overridable Sub setＰＫＧ数値予備０４(pVal As Long)
		KEY_ＰＫＧ数値予備０４ = pVal
	End Sub

	Public Overridable Function getＰＫＧ数値予備０５() As Long
		Dim ret As Long = Nothing
		Try
			ret = Long.Parse(KEY_ＰＫＧ数値予備０５)
		Catch e As Exception
			Return ret
		End Try
		Return ret
	End Function

	''' <summary>
	''' Like the other Long setters, it accepts any Long, including negatives and 0, without range
	''' checks.
	''' </summary>
	Public Overridable Sub setＰＫＧ数値予備０５(pVal As Long)
		KEY_ＰＫＧ数値予備０５ = pVal
	End Sub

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

	Public Overridable Function get加算名() As String
		Return KEY_加算名
	End Function

	Public Overridable Sub set加算名(pVal As String)
		KEY_加算名 = pVal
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

	''' <summary>
	''' Stored as given, with no trimming or validation, so whitespace or empty strings reach the
	''' caller unchanged.
	''' </summary>
	Public Overridable Function get画面入力値１() As String
		Return KEY_画面入力値１
	End Function

	Public Overridable Sub set画面入力値１(pVal As String)
		KEY_画面入力値１ = pVal
	End Sub

	Public Overridable Function get画面入力値２() As String
		Return KEY_画面入力値２
	End Function

	Public Overridable Sub set画面入力値２(pVal As String)
		KEY_画面入力値２ = pVal
	End Sub

	''' <summary>
	''' 更新年月日, 更新時刻 and 更新者職員番号 are separate strings that no other setter touches, so none of them
	''' changes when other fields are set; callers write each one explicitly.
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
	''' Like every setter here, it simply replaces the field reference, so passing Nothing clears
	''' the stored value.
	''' </summary>
	Public Overridable Sub set更新者職員番号(pVal As String)
		KEY_更新者職員番号 = pVal
	End Sub

End Class
End Namespace
