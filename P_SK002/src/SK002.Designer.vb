<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SK002
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.SK002_DTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SK002_DS = New P_SK002.SK002_DS()
        Me.rvSK002 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.SK002_DTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SK002_DS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SK002_DTBindingSource
        '
        Me.SK002_DTBindingSource.DataMember = "SK002_DT"
        Me.SK002_DTBindingSource.DataSource = Me.SK002_DS
        '
        'SK002_DS
        '
        Me.SK002_DS.DataSetName = "SK002_DS"
        Me.SK002_DS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'rvSK002
        '
        Me.rvSK002.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "SK002_DS"
        ReportDataSource1.Value = Me.SK002_DTBindingSource
        Me.rvSK002.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rvSK002.LocalReport.ReportEmbeddedResource = "P_SK002.SK002.rdlc"
        Me.rvSK002.Location = New System.Drawing.Point(0, 0)
        Me.rvSK002.Name = "rvSK002"
        Me.rvSK002.Size = New System.Drawing.Size(682, 356)
        Me.rvSK002.TabIndex = 0
        '
        'SK002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 356)
        Me.Controls.Add(Me.rvSK002)
        Me.Name = "SK002"
        Me.Text = "請求明細書（施設）"
        CType(Me.SK002_DTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SK002_DS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rvSK002 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents SK002_DTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SK002_DS As P_SK002.SK002_DS

End Class
