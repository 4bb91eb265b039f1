''' <summary>
''' 給付費等のお知らせ（ActiveReports セクションレポート）。起動・データ取得は持たない。
''' </summary>
Public Class SectionReport1

    Public Sub New()
        MyBase.New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub

End Class
