' Holds one record of text items, each exposed through a get/set pair that reads or writes its
' private field directly. Every field is a String, including the amount and the five numeric
' reserve items. Their accessors convert between Long and text: setters store the number's text,
' and getters parse it back, giving 0 when the text is missing, malformed or out of Long range.
' Clone makes a field-by-field copy of the same runtime type, so a caller can change the copy
' without touching the source. No call order is required, and any field whose setter has not run
' stays Nothing.
Option Strict Off
Option Explicit On
Imports System
Namespace 単価取得ロジック.eo
Public Class EOFNBKoteiKasan2Joho
    Implements ICloneable

    ''' <summary>
    ''' These fields take whatever text their setters receive, including Nothing or an empty string;
    ''' the class applies no format, length or emptiness rule to any of them.
    ''' </summary>
    Private KEY_事業コード As String
    Private KEY_年度 As String
    Private KEY_改正区分 As String
    Private KEY_保育所コード As String
    Private KEY_公定価格算定種別 As String
    Private KEY_月 As String
    Private KEY_保育所変数種別 As String
    Private KEY_月指数 As String
    Private KEY_改正区分名称 As String
    Private KEY_公定価格算定種別名称 As String
    Private KEY_保育所変数種別名称 As String
    Private KEY_初日加算区分 As String
    Private KEY_初日加算区名称 As String
    ''' <summary>
    ''' Held as text even though its accessors use Long. Only set加算額 writes it, so it holds either
    ''' Nothing or the text CStr makes from a Long, e.g. 1500 becomes "1500".
    ''' </summary>
    Private KEY_加算額 As String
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
    ''' The five numeric reserve items are also stored as text and written only by their Long
    ''' setters, so each holds Nothing or a formatted Long.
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
    Private KEY_更新年月日 As String
    Private KEY_更新時刻 As String
    Private KEY_更新者職員番号 As String
    ''' <summary>
    ''' MemberwiseClone copies every field into a new object of the caller's runtime type, so the
    ''' DirectCast also succeeds for a derived instance. All fields declared here are immutable
    ''' Strings, so a later set call on the copy leaves the original unchanged.
    ''' </summary>
    Public Function Clone() As EOFNBKoteiKasan2Joho
        Return DirectCast(Me.MemberwiseClone, EOFNBKoteiKasan2Joho)
    End Function
    ''' <summary>
    ''' Sends the untyped ICloneable.Clone to the typed Clone above, so code holding only an
    ''' ICloneable reference gets the same copy.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
        Return Me.Clone()
    End Function
    ''' <summary>
    ''' Each String getter and setter reads or writes its field with no check, trimming or
    ''' conversion. Because they are Overridable, a derived class can change any pair, and Clone
    ''' keeps that derived type.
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
    Public Overridable Function get保育所変数種別名称() As String
        Return KEY_保育所変数種別名称
    End Function
    Public Overridable Sub set保育所変数種別名称(pVal As String)
        KEY_保育所変数種別名称 = pVal
    End Sub
    Public Overridable Function get初日加算区分() As String
        Return KEY_初日加算区分
    End Function
    Public Overridable Sub set初日加算区分(pVal As String)
        KEY_初日加算区分 = pVal
    End Sub
    Public Overridable Function get初日加算区名称() As String
        Return KEY_初日加算区名称
    End Function
    Public Overridable Sub set初日加算区名称(pVal As String)
        KEY_初日加算区名称 = pVal
    End Sub
    ''' <summary>
    ''' The function-name return variable starts at 0, and the empty Catch leaves it there when
    ''' Long.Parse throws. Traces: "1500" gives 1500, and " -20 " gives -20 because the default
    ''' integer style allows surrounding spaces and a leading sign. Nothing, "", "1,500" and
    ''' "99999999999999999999" all give 0, so a stored zero and a failed parse look the same to the
    ''' caller.
    ''' </summary>
    Public Overridable Function get加算額() As Long
        Try
            get加算額 = Long.Parse(KEY_加算額)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes the text form of the Long, which get加算額 parses back to the same value, e.g.
    ''' set加算額(-300) stores "-300" and the getter returns -300.
    ''' </summary>
    Public Overridable Sub set加算額(pVal As Long)
        KEY_加算額 = CStr(pVal)
    End Sub
    ''' <summary>
    ''' The five 根拠内容名称 items and the five 根拠内容 items are separate fields. Nothing here keeps a name
    ''' and its matching content in step, so each must be set on its own.
    ''' </summary>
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
    Public Overridable Function get根拠内容０１() As String
        Return KEY_根拠内容０１
    End Function
    Public Overridable Sub set根拠内容０１(pVal As String)
        KEY_根拠内容０１ = pVal
    End Sub
    Public Overridable Function get根拠内容０２() As String
        Return KEY_根拠内容０２
    End Function
    Public Overridable Sub set根拠内容０２(pVal As String)
        KEY_根拠内容０２ = pVal
    End Sub
    Public Overridable Function get根拠内容０３() As String
        Return KEY_根拠内容０３
    End Function
    Public Overridable Sub set根拠内容０３(pVal As String)
        KEY_根拠内容０３ = pVal
    End Sub
    Public Overridable Function get根拠内容０４() As String
        Return KEY_根拠内容０４
    End Function
    Public Overridable Sub set根拠内容０４(pVal As String)
        KEY_根拠内容０４ = pVal
    End Sub
    Public Overridable Function get根拠内容０５() As String
        Return KEY_根拠内容０５
    End Function
    Public Overridable Sub set根拠内容０５(pVal As String)
        KEY_根拠内容０５ = pVal
    End Sub
    ''' <summary>
    ''' The ten ＰＫＧ予備 items are plain text, unlike the ＰＫＧ数値予備 items further down, which convert
    ''' through Long.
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
    ''' Follows the same parse-or-0 rule as get加算額, so an item that was never set reads as 0, not
    ''' Nothing.
    ''' </summary>
    Public Overridable Function getＰＫＧ数値予備０１() As Long
        Try
            getＰＫＧ数値予備０１ = Long.Parse(KEY_ＰＫＧ数値予備０１)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Stores the Long as text that the matching getter reads back unchanged, e.g. 42 becomes "42".
    ''' </summary>
    Public Overridable Sub setＰＫＧ数値予備０１(pVal As Long)
        KEY_ＰＫＧ数値予備０１ = CStr(pVal)
    End Sub
    Public Overridable Function getＰＫＧ数値予備０２() As Long
        Try
            getＰＫＧ数値予備０２ = Long.Parse(KEY_ＰＫＧ数値予備０２)
        Catch ex As Exception
        End Try
    End Function
    Public Overridable Sub setＰＫＧ数値予備０２(pVal As Long)
        KEY_ＰＫＧ数値予備０２ = CStr(pVal)
    End Sub
    Public Overridable Function getＰＫＧ数値予備０３() As Long
        Try
            getＰＫＧ数値予備０３ = Long.Parse(KEY_ＰＫＧ数値予備０３)
        Catch ex As Exception
        End Try
    End Function
    Public Overridable Sub setＰＫＧ数値予備０３(pVal As Long)
        KEY_ＰＫＧ数値予備０３ = CStr(pVal)
    End Sub
    Public Overridable Function getＰＫＧ数値予備０４() As Long
        Try
            getＰＫＧ数値予備０４ = Long.Parse(KEY_ＰＫＧ数値予備０４)
        Catch ex As Exception
        End Try
    End Function
    Public Overridable Sub setＰＫＧ数値予備０４(pVal As Long)
        KEY_ＰＫＧ数値予備０４ = CStr(pVal)
    End Sub
    ''' <summary>
    ''' Each numeric reserve getter parses only its own field, so unreadable text in one item yields
    ''' 0 there without affecting the other four.
    ''' </summary>
    Public Overridable Function getＰＫＧ数値予備０５() As Long
        Try
            getＰＫＧ数値予備０５ = Long.Parse(KEY_ＰＫＧ数値予備０５)
        Catch ex As Exception
        End Try
    End Function
    Public Overridable Sub setＰＫＧ数値予備０５(pVal As Long)
        KEY_ＰＫＧ数値予備０５ = CStr(pVal)
    End Sub
    ''' <summary>
    ''' The ten 予備 items are plain text with no conversion; a value read back is exactly the String
    ''' last set, or Nothing.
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
    ''' 更新年月日 and 更新時刻 are kept as given, with no date or time parsing or checking here. Any
    ''' ordering or comparison of them depends on the format used by whoever set them.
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
    ''' <summary>
    ''' Like every other item, this stays Nothing until its setter runs, and Clone carries it into
    ''' the copy along with the rest.
    ''' </summary>
    Public Overridable Function get更新者職員番号() As String
        Return KEY_更新者職員番号
    End Function
    Public Overridable Sub set更新者職員番号(pVal As String)
        KEY_更新者職員番号 = pVal
    End Sub
End Class
End Namespace
