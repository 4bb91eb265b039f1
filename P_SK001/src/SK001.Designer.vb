<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SK001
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
        Me.SK001_DTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SK001_DS = New P_SK001.SK001_DS()
        Me.rvSK001 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.SK001_DTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SK001_DS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SK001_DTBindingSource
        '
        Me.SK001_DTBindingSource.DataMember = "SK001_DT"
        Me.SK001_DTBindingSource.DataSource = Me.SK001_DS
        '
        'SK001_DS
        '
        Me.SK001_DS.DataSetName = "SK001_DS"
        Me.SK001_DS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'rvSK001
        '
        Me.rvSK001.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "SK001_DS"
        ReportDataSource1.Value = Me.SK001_DTBindingSource
        Me.rvSK001.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rvSK001.LocalReport.ReportEmbeddedResource = "P_SK001.SK001.rdlc"
        Me.rvSK001.Location = New System.Drawing.Point(0, 0)
        Me.rvSK001.Name = "rvSK001"
        Me.rvSK001.Size = New System.Drawing.Size(682, 356)
        Me.rvSK001.TabIndex = 0
        '
        'SK001
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 356)
        Me.Controls.Add(Me.rvSK001)
        Me.Name = "SK001"
        Me.Text = "請求明細書（児童）"
        CType(Me.SK001_DTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SK001_DS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rvSK001 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents SK001_DTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SK001_DS As P_SK001.SK001_DS

End Class
