' GrapeCity.ActiveReports の代替（スタブ）。
' 本物は帳票を描画する外部製品のため、ここでは P_SK006 のデザイナーコード（SectionReport1.Designer.vb）が
' 呼ぶメンバーだけを、値を保持するだけの簡易な型として持つ。描画・印刷は行わない。
Imports System.Collections.ObjectModel

Namespace GrapeCity.ActiveReports

    ''' <summary>
    ''' セクションレポートの代替：ページ設定・セクション・スタイルシート・データソースを保持する
    ''' </summary>
    Public Class SectionReport
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Properties here only hold values and nothing reads them back. ActiveReports, by
        ''' contrast, lays out and renders the report from them.
        ''' </summary>
        Public ReadOnly Property PageSettings As New Document.Section.PageSettings()
        Public ReadOnly Property Sections As New Collection(Of SectionReportModel.Section)()
        Public ReadOnly Property StyleSheet As New Collection(Of DDCssLib.StyleSheetRule)()
        Public Property MasterReport As Boolean
        Public Property DataSource As Object
        Public Property PrintWidth As Single

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' 余白（左・上・右・下）
    ''' </summary>
    Public Structure PaddingEx
        Public Left, Top, Right, Bottom As Integer

        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure

End Namespace

Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum PageOrientation
        [Default]
        Portrait
        Landscape
    End Enum

    ''' <summary>
    ''' 用紙の余白（インチ）
    ''' </summary>
    Public Class Margins
        Public Property Top As Single
        Public Property Bottom As Single
        Public Property Left As Single
        Public Property Right As Single
    End Class

    ''' <summary>
    ''' ページ設定
    ''' </summary>
    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins()
        Public Property DefaultPaperSize As Boolean
        Public Property Orientation As PageOrientation
        Public Property PaperHeight As Single
        Public Property PaperWidth As Single
        Public Property PaperKind As System.Drawing.Printing.PaperKind
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.SectionReportModel

    ''' <summary>
    ''' レポート上のコントロールの基底（位置と大きさはインチ）
    ''' </summary>
    Public MustInherit Class ARControl
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    ''' <summary>
    ''' ラベル：固定文字列、または DataField の値を表示する
    ''' </summary>
    Public Class Label
        Inherits ARControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property Text As String
        Public Property Style As String
        Public Property HyperLink As String
        Public Property DataField As String
        Public Property Padding As GrapeCity.ActiveReports.PaddingEx

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' 罫線：(X1,Y1)-(X2,Y2)
    ''' </summary>
    Public Class Line
        Inherits ARControl

        Public Property LineWeight As Single
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
    End Class

    ''' <summary>
    ''' コントロールの集まり
    ''' </summary>
    Public Class ControlCollection
        Inherits Collection(Of ARControl)

        Public Sub AddRange(controls As ARControl())
            For Each c As ARControl In controls
                Me.Add(c)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' セクション（明細など）
    ''' </summary>
    Public MustInherit Class Section
        Inherits System.ComponentModel.Component

        Public Property Name As String
        Public Property Height As Single
        Public ReadOnly Property Controls As New ControlCollection()
    End Class

    ''' <summary>
    ''' 明細セクション
    ''' </summary>
    Public Class Detail
        Inherits Section
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Data

    ''' <summary>
    ''' OLE DB データソースの設定（接続文字列と SQL）
    ''' </summary>
    Public Class OleDBDataSource
        Public Property ConnectionString As String
        Public Property SQL As String
    End Class

End Namespace

Namespace DDCssLib

    ''' <summary>
    ''' スタイルシートの規則（規則文字列・名前・継承元の名前）
    ''' </summary>
    Public Class StyleSheetRule
        Public Property RuleText As String
        Public Property Name As String
        Public Property BaseName As String

        Public Sub New(ruleText As String, name As String)
            Me.New(ruleText, name, Nothing)
        End Sub

        Public Sub New(ruleText As String, name As String, baseName As String)
            Me.RuleText = ruleText
            Me.Name = name
            Me.BaseName = baseName
        End Sub
    End Class

End Namespace
