<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SK005_2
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.SK005_DTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SK005_DS = New P_SK005.SK005_DS()
        Me.rvSK005_2 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.SK005_DTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SK005_DS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SK005_DTBindingSource
        '
        Me.SK005_DTBindingSource.DataMember = "SK005_DT"
        Me.SK005_DTBindingSource.DataSource = Me.SK005_DS
        '
        'SK005_DS
        '
        Me.SK005_DS.DataSetName = "SK005_DS"
        Me.SK005_DS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'rvSK005_2
        '
        Me.rvSK005_2.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "SK005_DS"
        ReportDataSource1.Value = Me.SK005_DTBindingSource
        Me.rvSK005_2.LocalReport.DataSources.Add(ReportDataSource1)
        Me.rvSK005_2.LocalReport.ReportEmbeddedResource = "P_SK005.SK005_2.rdlc"
        Me.rvSK005_2.Location = New System.Drawing.Point(0, 0)
        Me.rvSK005_2.Name = "rvSK005_2"
        Me.rvSK005_2.Size = New System.Drawing.Size(674, 329)
        Me.rvSK005_2.TabIndex = 0
        '
        'SK005_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 329)
        Me.Controls.Add(Me.rvSK005_2)
        Me.Name = "SK005_2"
        Me.Text = "月別請求実績表"
        CType(Me.SK005_DTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SK005_DS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rvSK005_2 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents SK005_DTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SK005_DS As P_SK005.SK005_DS

End Class
