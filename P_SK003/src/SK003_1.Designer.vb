<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SK003_1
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
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.rvSK003_1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.SK003_DS = New P_SK003.SK003_DS()
        Me.SK003_DTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.SK003_DS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SK003_DTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rvSK003_1
        '
        Me.rvSK003_1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource4.Name = "SK003_DS"
        ReportDataSource4.Value = Me.SK003_DTBindingSource
        Me.rvSK003_1.LocalReport.DataSources.Add(ReportDataSource4)
        Me.rvSK003_1.LocalReport.ReportEmbeddedResource = "P_SK003.SK003_1.rdlc"
        Me.rvSK003_1.Location = New System.Drawing.Point(0, 0)
        Me.rvSK003_1.Name = "rvSK003_1"
        Me.rvSK003_1.Size = New System.Drawing.Size(682, 356)
        Me.rvSK003_1.TabIndex = 0
        '
        'SK003_DS
        '
        Me.SK003_DS.DataSetName = "SK003_DS"
        Me.SK003_DS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SK003_DTBindingSource
        '
        Me.SK003_DTBindingSource.DataMember = "SK003_DT"
        Me.SK003_DTBindingSource.DataSource = Me.SK003_DS
        '
        'SK003_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 356)
        Me.Controls.Add(Me.rvSK003_1)
        Me.Name = "SK003_1"
        Me.Text = "在籍児童名簿"
        CType(Me.SK003_DS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SK003_DTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents rvSK003_1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents SK003_DTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SK003_DS As P_SK003.SK003_DS

End Class
