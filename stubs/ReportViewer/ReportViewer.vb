' Microsoft.Reporting.WinForms の代替（スタブ）。
' 本物の ReportViewer は RDLC を描画する外部製品のため、ここでは帳票プログラムが呼ぶメンバーだけを持つ
' 簡易な代替とする。RefreshReport で、レポートパラメータとデータソースの行をそのまま画面に表示する。
Imports System.Collections.ObjectModel

Namespace Microsoft.Reporting.WinForms

    ''' <summary>
    ''' レポート表示コントロールの代替：RefreshReport でパラメータとデータソースの行を表示する
    ''' </summary>
    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _localReport As New LocalReport()
        'パラメータ表示
        Private ReadOnly lblParameters As New Label()
        'データソースごとの行表示
        Private ReadOnly tabDataSources As New TabControl()

        Public Sub New()
            lblParameters.Dock = DockStyle.Top
            lblParameters.AutoSize = True
            tabDataSources.Dock = DockStyle.Fill
            Me.Controls.Add(tabDataSources)
            Me.Controls.Add(lblParameters)
        End Sub

        Public ReadOnly Property LocalReport() As LocalReport
            Get
                Return _localReport
            End Get
        End Property

        ''' <summary>
        ''' 帳票の代わりに、レポート名・パラメータとデータソースの行を表示する
        ''' </summary>
        Public Sub RefreshReport()
            Dim sb As New System.Text.StringBuilder()
            ' The name in ReportEmbeddedResource is only shown as text, whereas the real
            ' LocalReport loads and renders that report definition.
            sb.Append(_localReport.ReportEmbeddedResource)
            For Each p As ReportParameter In _localReport.Parameters
                sb.Append("    " & p.Name & " = " & String.Join(",", p.Values.ToArray()))
            Next
            lblParameters.Text = sb.ToString()

            tabDataSources.TabPages.Clear()
            For Each ds As ReportDataSource In _localReport.DataSources
                Dim page As New TabPage(ds.Name)
                Dim dgv As New DataGridView()
                dgv.Name = "dgv" & ds.Name
                dgv.Dock = DockStyle.Fill
                dgv.ReadOnly = True
                dgv.AllowUserToAddRows = False
                dgv.DataSource = ds.Value
                page.Controls.Add(dgv)
                tabDataSources.TabPages.Add(page)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' ローカルレポートの代替：データソースとパラメータを保持する
    ''' </summary>
    Public Class LocalReport
        Private ReadOnly _dataSources As New Collection(Of ReportDataSource)()
        Friend ReadOnly Parameters As New List(Of ReportParameter)()

        Public Property ReportEmbeddedResource As String

        Public ReadOnly Property DataSources() As Collection(Of ReportDataSource)
            Get
                Return _dataSources
            End Get
        End Property

        ''' <summary>
        ''' 同名のパラメータは置き換える
        ''' </summary>
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                ' Any parameter name is accepted here, while the real SetParameters throws for a
                ' parameter the report does not define.
                Me.Parameters.RemoveAll(Function(x) x.Name = p.Name)
                Me.Parameters.Add(p)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' データソースの代替：名前と値（BindingSource 等）
    ''' </summary>
    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>
    ''' レポートパラメータの代替：名前と値
    ''' </summary>
    Public Class ReportParameter
        Public Property Name As String
        ''' <summary>
        ''' Values is a List(Of String) in this stub, not the StringCollection of the real class.
        ''' </summary>
        Public ReadOnly Property Values As New List(Of String)()

        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Values.Add(value)
        End Sub
    End Class

End Namespace
