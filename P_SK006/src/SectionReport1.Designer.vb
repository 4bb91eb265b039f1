Partial Public Class SectionReport1
    Inherits GrapeCity.ActiveReports.SectionReport

    'メモ: 以下のプロシージャは ActiveReports デザイナで必要です。
    'ActiveReports デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SectionReport1))
        Dim ArOleDBDataSource1 As GrapeCity.ActiveReports.Data.OleDBDataSource = New GrapeCity.ActiveReports.Data.OleDBDataSource
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.lblKyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderJyusyo2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispJyusyo2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblGGMMDD = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderYubin = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderJyusyo = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderShisetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHeaderShisetsuOsaName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblOsirase = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblNinteiBango = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispNinteiBango = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblNinteiKbn = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispNinteiKbn = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblJidoName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispJidoName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblSeinengappi = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispSeinengappi = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblHogosyaName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispHogosyaName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblJyusyo = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDispJyusyo = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblTaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblKouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblRiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl4TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl4KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl4RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl4Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl5TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl5KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl5RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl5Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl6TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl6KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl6RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl6Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl7TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl7KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl7RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl7Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl8TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl8KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl8RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl8Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl9TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl9KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl9RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl9Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl10TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl10KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl10RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl10Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl11TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl11KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl11RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl11Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl12TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl12KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl12RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl12Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl1TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl1KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl1RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl1Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl2TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl2KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl2RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl2Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl3TaisyoNengetsu = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl3KouteiKakaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl3RiyousyaHutan = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lbl3Kyuhugaku = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.linSotoUe = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.linSotoSita = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.linSotoMigi = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin4Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin5Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin6Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin7Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin8Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin10Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin9Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin11Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin12Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin1Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin2Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lin3Ue = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.linSotoHidari = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.linNakaHidari = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line45 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblSama = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblMsg = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblTitle = New GrapeCity.ActiveReports.SectionReportModel.Label
        CType(Me.lblKyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderJyusyo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispJyusyo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGGMMDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderYubin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderJyusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderShisetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHeaderShisetsuOsaName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOsirase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNinteiBango, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispNinteiBango, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNinteiKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispNinteiKbn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblJidoName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispJidoName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSeinengappi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispSeinengappi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHogosyaName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispHogosyaName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblJyusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDispJyusyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl4TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl4KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl4RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl4Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl5TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl5KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl5RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl5Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl6TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl6KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl6RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl6Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl7TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl7KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl7RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl7Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl8TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl8KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl8RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl8Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl9TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl9KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl9RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl9Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl10TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl10KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl10RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl10Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl11TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl11KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl11RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl11Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl12TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl12KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl12RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl12Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl1TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl1KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl1RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl1Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl2TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl2KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl2RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl2Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl3TaisyoNengetsu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl3KouteiKakaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl3RiyousyaHutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl3Kyuhugaku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblKyuhugaku, Me.lblHeaderJyusyo2, Me.lblDispJyusyo2, Me.lblGGMMDD, Me.lblHeaderYubin, Me.lblHeaderJyusyo, Me.lblHeaderName, Me.lblHeaderShisetsu, Me.lblHeaderShisetsuOsaName, Me.lblTitle, Me.lblOsirase, Me.lblNinteiBango, Me.lblDispNinteiBango, Me.lblNinteiKbn, Me.lblDispNinteiKbn, Me.lblJidoName, Me.lblDispJidoName, Me.lblSeinengappi, Me.lblDispSeinengappi, Me.lblHogosyaName, Me.lblDispHogosyaName, Me.lblJyusyo, Me.lblDispJyusyo, Me.lblTaisyoNengetsu, Me.lblKouteiKakaku, Me.lblRiyousyaHutan, Me.lbl4TaisyoNengetsu, Me.lbl4KouteiKakaku, Me.lbl4RiyousyaHutan, Me.lbl4Kyuhugaku, Me.lbl5TaisyoNengetsu, Me.lbl5KouteiKakaku, Me.lbl5RiyousyaHutan, Me.lbl5Kyuhugaku, Me.lbl6TaisyoNengetsu, Me.lbl6KouteiKakaku, Me.lbl6RiyousyaHutan, Me.lbl6Kyuhugaku, Me.lbl7TaisyoNengetsu, Me.lbl7KouteiKakaku, Me.lbl7RiyousyaHutan, Me.lbl7Kyuhugaku, Me.lbl8TaisyoNengetsu, Me.lbl8KouteiKakaku, Me.lbl8RiyousyaHutan, Me.lbl8Kyuhugaku, Me.lbl9TaisyoNengetsu, Me.lbl9KouteiKakaku, Me.lbl9RiyousyaHutan, Me.lbl9Kyuhugaku, Me.lbl10TaisyoNengetsu, Me.lbl10KouteiKakaku, Me.lbl10RiyousyaHutan, Me.lbl10Kyuhugaku, Me.lbl11TaisyoNengetsu, Me.lbl11KouteiKakaku, Me.lbl11RiyousyaHutan, Me.lbl11Kyuhugaku, Me.lbl12TaisyoNengetsu, Me.lbl12KouteiKakaku, Me.lbl12RiyousyaHutan, Me.lbl12Kyuhugaku, Me.lbl1TaisyoNengetsu, Me.lbl1KouteiKakaku, Me.lbl1RiyousyaHutan, Me.lbl1Kyuhugaku, Me.lbl2TaisyoNengetsu, Me.lbl2KouteiKakaku, Me.lbl2RiyousyaHutan, Me.lbl2Kyuhugaku, Me.lbl3TaisyoNengetsu, Me.lbl3KouteiKakaku, Me.lbl3RiyousyaHutan, Me.lbl3Kyuhugaku, Me.linSotoUe, Me.linSotoSita, Me.linSotoMigi, Me.lin4Ue, Me.lin5Ue, Me.lin6Ue, Me.lin7Ue, Me.lin8Ue, Me.lin10Ue, Me.lin9Ue, Me.lin11Ue, Me.lin12Ue, Me.lin1Ue, Me.lin2Ue, Me.lin3Ue, Me.linSotoHidari, Me.linNakaHidari, Me.Line1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Line36, Me.Line37, Me.Line38, Me.Line39, Me.Line40, Me.Line41, Me.Line42, Me.Line43, Me.Line44, Me.Line45, Me.Line46, Me.Line47, Me.Line48, Me.Line49, Me.Line50, Me.Line51, Me.Line52, Me.lblSama, Me.lblMsg})
        Me.Detail.Height = 10.90158!
        Me.Detail.Name = "Detail"
        '
        'lblKyuhugaku
        '
        Me.lblKyuhugaku.Height = 0.1968504!
        Me.lblKyuhugaku.HyperLink = Nothing
        Me.lblKyuhugaku.Left = 5.708662!
        Me.lblKyuhugaku.Name = "lblKyuhugaku"
        Me.lblKyuhugaku.Style = "text-align: center; vertical-align: middle"
        Me.lblKyuhugaku.Text = "給付額"
        Me.lblKyuhugaku.Top = 4.954331!
        Me.lblKyuhugaku.Width = 1.377953!
        '
        'lblHeaderJyusyo2
        '
        Me.lblHeaderJyusyo2.DataField = "SEND_JIDOU_ADDRESS2"
        Me.lblHeaderJyusyo2.Height = 0.3937008!
        Me.lblHeaderJyusyo2.HyperLink = Nothing
        Me.lblHeaderJyusyo2.Left = 1.0!
        Me.lblHeaderJyusyo2.Name = "lblHeaderJyusyo2"
        Me.lblHeaderJyusyo2.Style = "font-family: ＭＳ Ｐ明朝; font-size: 9.75pt; vertical-align: top; ddo-char" & _
            "-set: 128; ddo-shrink-to-fit: none"
        Me.lblHeaderJyusyo2.Text = "川崎市XXXXX-XX-XX"
        Me.lblHeaderJyusyo2.Top = 0.7874016!
        Me.lblHeaderJyusyo2.Width = 2.277165!
        '
        'lblDispJyusyo2
        '
        Me.lblDispJyusyo2.DataField = "JIDOU_ADDRESS2"
        Me.lblDispJyusyo2.Height = 0.1968504!
        Me.lblDispJyusyo2.HyperLink = Nothing
        Me.lblDispJyusyo2.Left = 2.362308!
        Me.lblDispJyusyo2.Name = "lblDispJyusyo2"
        Me.lblDispJyusyo2.Style = "vertical-align: middle"
        Me.lblDispJyusyo2.Text = "川崎市XXXXX-XX-XX"
        Me.lblDispJyusyo2.Top = 4.403244!
        Me.lblDispJyusyo2.Width = 4.72441!
        '
        'lblGGMMDD
        '
        Me.lblGGMMDD.DataField = "PRINT_DATE"
        Me.lblGGMMDD.Height = 0.1968504!
        Me.lblGGMMDD.HyperLink = Nothing
        Me.lblGGMMDD.Left = 6.102363!
        Me.lblGGMMDD.Name = "lblGGMMDD"
        Me.lblGGMMDD.Style = "text-align: right; text-justify: auto; vertical-align: middle"
        Me.lblGGMMDD.Text = "GG年 MM月 DD日"
        Me.lblGGMMDD.Top = 0.0!
        Me.lblGGMMDD.Width = 1.771654!
        '
        'lblHeaderYubin
        '
        Me.lblHeaderYubin.DataField = "ZIP"
        Me.lblHeaderYubin.Height = 0.1968504!
        Me.lblHeaderYubin.HyperLink = Nothing
        Me.lblHeaderYubin.Left = 1.0!
        Me.lblHeaderYubin.Name = "lblHeaderYubin"
        Me.lblHeaderYubin.Style = "text-justify: auto; vertical-align: middle"
        Me.lblHeaderYubin.Text = "〒XXX-XXXX"
        Me.lblHeaderYubin.Top = 0.1968504!
        Me.lblHeaderYubin.Width = 2.277!
        '
        'lblHeaderJyusyo
        '
        Me.lblHeaderJyusyo.DataField = "SEND_JIDOU_ADDRESS1"
        Me.lblHeaderJyusyo.Height = 0.3937008!
        Me.lblHeaderJyusyo.HyperLink = Nothing
        Me.lblHeaderJyusyo.Left = 1.0!
        Me.lblHeaderJyusyo.Name = "lblHeaderJyusyo"
        Me.lblHeaderJyusyo.Style = "font-family: ＭＳ Ｐ明朝; font-size: 9.75pt; vertical-align: bottom; ddo-char" & _
            "-set: 128; ddo-shrink-to-fit: none"
        Me.lblHeaderJyusyo.Text = "川崎市XXXXX-XX-XX"
        Me.lblHeaderJyusyo.Top = 0.3937008!
        Me.lblHeaderJyusyo.Width = 2.277165!
        '
        'lblHeaderName
        '
        Me.lblHeaderName.DataField = "JIDOU_HOGOSHANAME_SAMA"
        Me.lblHeaderName.Height = 0.3937008!
        Me.lblHeaderName.HyperLink = Nothing
        Me.lblHeaderName.Left = 1.0!
        Me.lblHeaderName.Name = "lblHeaderName"
        Me.lblHeaderName.Style = "vertical-align: top; ddo-shrink-to-fit: none"
        Me.lblHeaderName.Text = "XX XX"
        Me.lblHeaderName.Top = 1.181102!
        Me.lblHeaderName.Width = 1.968504!
        '
        'lblHeaderShisetsu
        '
        Me.lblHeaderShisetsu.DataField = "SHISETSU_NAME"
        Me.lblHeaderShisetsu.Height = 0.197!
        Me.lblHeaderShisetsu.HyperLink = Nothing
        Me.lblHeaderShisetsu.Left = 3.154331!
        Me.lblHeaderShisetsu.Name = "lblHeaderShisetsu"
        Me.lblHeaderShisetsu.Style = "text-align: right; vertical-align: middle; ddo-shrink-to-fit: none"
        Me.lblHeaderShisetsu.Text = "XXXX幼稚園"
        Me.lblHeaderShisetsu.Top = 1.968504!
        Me.lblHeaderShisetsu.Width = 4.720165!
        '
        'lblHeaderShisetsuOsaName
        '
        Me.lblHeaderShisetsuOsaName.DataField = "DAIHOUSHASHOKU_NAME"
        Me.lblHeaderShisetsuOsaName.Height = 0.197!
        Me.lblHeaderShisetsuOsaName.HyperLink = Nothing
        Me.lblHeaderShisetsuOsaName.Left = 3.154331!
        Me.lblHeaderShisetsuOsaName.Name = "lblHeaderShisetsuOsaName"
        Me.lblHeaderShisetsuOsaName.Style = "text-align: right; vertical-align: middle; ddo-shrink-to-fit: none"
        Me.lblHeaderShisetsuOsaName.Text = "XX XX"
        Me.lblHeaderShisetsuOsaName.Top = 2.165354!
        Me.lblHeaderShisetsuOsaName.Width = 4.720164!
        '
        'lblOsirase
        '
        Me.lblOsirase.Height = 0.1968504!
        Me.lblOsirase.HyperLink = Nothing
        Me.lblOsirase.Left = 0.3938036!
        Me.lblOsirase.Name = "lblOsirase"
        Me.lblOsirase.Style = "text-align: center; vertical-align: middle"
        Me.lblOsirase.Text = "　川崎市子どものための教育・保育給付費等の額について、次のとおりお知らせいたします。"
        Me.lblOsirase.Top = 3.025291!
        Me.lblOsirase.Width = 7.480315!
        '
        'lblNinteiBango
        '
        Me.lblNinteiBango.Height = 0.1968504!
        Me.lblNinteiBango.HyperLink = Nothing
        Me.lblNinteiBango.Left = 1.181205!
        Me.lblNinteiBango.Name = "lblNinteiBango"
        Me.lblNinteiBango.Style = "text-align: center; vertical-align: middle"
        Me.lblNinteiBango.Text = "認定証番号"
        Me.lblNinteiBango.Top = 3.418993!
        Me.lblNinteiBango.Width = 1.181102!
        '
        'lblDispNinteiBango
        '
        Me.lblDispNinteiBango.DataField = "NINTEISHO_NO"
        Me.lblDispNinteiBango.Height = 0.1968504!
        Me.lblDispNinteiBango.HyperLink = Nothing
        Me.lblDispNinteiBango.Left = 2.362308!
        Me.lblDispNinteiBango.Name = "lblDispNinteiBango"
        Me.lblDispNinteiBango.Style = "text-align: left; vertical-align: middle"
        Me.lblDispNinteiBango.Text = "XXXXXXXXXXXX"
        Me.lblDispNinteiBango.Top = 3.418993!
        Me.lblDispNinteiBango.Width = 2.559055!
        '
        'lblNinteiKbn
        '
        Me.lblNinteiKbn.Height = 0.1968504!
        Me.lblNinteiKbn.HyperLink = Nothing
        Me.lblNinteiKbn.Left = 4.921362!
        Me.lblNinteiKbn.Name = "lblNinteiKbn"
        Me.lblNinteiKbn.Style = "text-align: center; vertical-align: middle"
        Me.lblNinteiKbn.Text = "認定区分"
        Me.lblNinteiKbn.Top = 3.418993!
        Me.lblNinteiKbn.Width = 0.984252!
        '
        'lblDispNinteiKbn
        '
        Me.lblDispNinteiKbn.DataField = "NINTEI_KBN"
        Me.lblDispNinteiKbn.Height = 0.1968504!
        Me.lblDispNinteiKbn.HyperLink = Nothing
        Me.lblDispNinteiKbn.Left = 5.905614!
        Me.lblDispNinteiKbn.Name = "lblDispNinteiKbn"
        Me.lblDispNinteiKbn.Style = "vertical-align: middle"
        Me.lblDispNinteiKbn.Text = "X号"
        Me.lblDispNinteiKbn.Top = 3.418993!
        Me.lblDispNinteiKbn.Width = 1.181102!
        '
        'lblJidoName
        '
        Me.lblJidoName.Height = 0.1968504!
        Me.lblJidoName.HyperLink = Nothing
        Me.lblJidoName.Left = 1.181205!
        Me.lblJidoName.Name = "lblJidoName"
        Me.lblJidoName.Style = "text-align: center; vertical-align: middle"
        Me.lblJidoName.Text = "児童氏名"
        Me.lblJidoName.Top = 3.615843!
        Me.lblJidoName.Width = 1.181102!
        '
        'lblDispJidoName
        '
        Me.lblDispJidoName.DataField = "JIDOU_NAME"
        Me.lblDispJidoName.Height = 0.1968504!
        Me.lblDispJidoName.HyperLink = Nothing
        Me.lblDispJidoName.Left = 2.362308!
        Me.lblDispJidoName.Name = "lblDispJidoName"
        Me.lblDispJidoName.Style = "vertical-align: middle"
        Me.lblDispJidoName.Text = "XX XX"
        Me.lblDispJidoName.Top = 3.615843!
        Me.lblDispJidoName.Width = 4.72441!
        '
        'lblSeinengappi
        '
        Me.lblSeinengappi.Height = 0.1968504!
        Me.lblSeinengappi.HyperLink = Nothing
        Me.lblSeinengappi.Left = 1.181205!
        Me.lblSeinengappi.Name = "lblSeinengappi"
        Me.lblSeinengappi.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 0, 0)
        Me.lblSeinengappi.Style = "text-align: center; vertical-align: middle"
        Me.lblSeinengappi.Text = "児童生年月日"
        Me.lblSeinengappi.Top = 3.812694!
        Me.lblSeinengappi.Width = 1.181102!
        '
        'lblDispSeinengappi
        '
        Me.lblDispSeinengappi.DataField = "JIDOU_SEINEN_DATE"
        Me.lblDispSeinengappi.Height = 0.1968504!
        Me.lblDispSeinengappi.HyperLink = Nothing
        Me.lblDispSeinengappi.Left = 2.362308!
        Me.lblDispSeinengappi.Name = "lblDispSeinengappi"
        Me.lblDispSeinengappi.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 1, 0, 0)
        Me.lblDispSeinengappi.Style = "vertical-align: middle"
        Me.lblDispSeinengappi.Text = "平成XX年XX月XX日"
        Me.lblDispSeinengappi.Top = 3.812694!
        Me.lblDispSeinengappi.Width = 4.72441!
        '
        'lblHogosyaName
        '
        Me.lblHogosyaName.Height = 0.1968504!
        Me.lblHogosyaName.HyperLink = Nothing
        Me.lblHogosyaName.Left = 1.181205!
        Me.lblHogosyaName.Name = "lblHogosyaName"
        Me.lblHogosyaName.Style = "text-align: center; vertical-align: middle"
        Me.lblHogosyaName.Text = "保護者氏名"
        Me.lblHogosyaName.Top = 4.009543!
        Me.lblHogosyaName.Width = 1.181102!
        '
        'lblDispHogosyaName
        '
        Me.lblDispHogosyaName.DataField = "JIDOU_HOGOSHANAME"
        Me.lblDispHogosyaName.Height = 0.1968504!
        Me.lblDispHogosyaName.HyperLink = Nothing
        Me.lblDispHogosyaName.Left = 2.362308!
        Me.lblDispHogosyaName.Name = "lblDispHogosyaName"
        Me.lblDispHogosyaName.Style = "vertical-align: middle"
        Me.lblDispHogosyaName.Text = "XX XX"
        Me.lblDispHogosyaName.Top = 4.009543!
        Me.lblDispHogosyaName.Width = 4.72441!
        '
        'lblJyusyo
        '
        Me.lblJyusyo.Height = 0.3937008!
        Me.lblJyusyo.HyperLink = Nothing
        Me.lblJyusyo.Left = 1.181205!
        Me.lblJyusyo.Name = "lblJyusyo"
        Me.lblJyusyo.Style = "text-align: center; vertical-align: middle"
        Me.lblJyusyo.Text = "住所"
        Me.lblJyusyo.Top = 4.206393!
        Me.lblJyusyo.Width = 1.181102!
        '
        'lblDispJyusyo
        '
        Me.lblDispJyusyo.DataField = "JIDOU_ADDRESS1"
        Me.lblDispJyusyo.Height = 0.1968504!
        Me.lblDispJyusyo.HyperLink = Nothing
        Me.lblDispJyusyo.Left = 2.362308!
        Me.lblDispJyusyo.Name = "lblDispJyusyo"
        Me.lblDispJyusyo.Style = "vertical-align: middle"
        Me.lblDispJyusyo.Text = "川崎市XXXXX-XX-XX"
        Me.lblDispJyusyo.Top = 4.206393!
        Me.lblDispJyusyo.Width = 4.72441!
        '
        'lblTaisyoNengetsu
        '
        Me.lblTaisyoNengetsu.Height = 0.3149606!
        Me.lblTaisyoNengetsu.HyperLink = Nothing
        Me.lblTaisyoNengetsu.Left = 1.181205!
        Me.lblTaisyoNengetsu.Name = "lblTaisyoNengetsu"
        Me.lblTaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lblTaisyoNengetsu.Text = "対象年月"
        Me.lblTaisyoNengetsu.Top = 4.836308!
        Me.lblTaisyoNengetsu.Width = 1.574803!
        '
        'lblKouteiKakaku
        '
        Me.lblKouteiKakaku.Height = 0.3149606!
        Me.lblKouteiKakaku.HyperLink = Nothing
        Me.lblKouteiKakaku.Left = 2.75601!
        Me.lblKouteiKakaku.Name = "lblKouteiKakaku"
        Me.lblKouteiKakaku.Style = "text-align: center; vertical-align: middle"
        Me.lblKouteiKakaku.Text = "公定価格"
        Me.lblKouteiKakaku.Top = 4.836308!
        Me.lblKouteiKakaku.Width = 1.574803!
        '
        'lblRiyousyaHutan
        '
        Me.lblRiyousyaHutan.Height = 0.1968504!
        Me.lblRiyousyaHutan.HyperLink = Nothing
        Me.lblRiyousyaHutan.Left = 4.330812!
        Me.lblRiyousyaHutan.Name = "lblRiyousyaHutan"
        Me.lblRiyousyaHutan.Style = "text-align: center; vertical-align: middle"
        Me.lblRiyousyaHutan.Text = "利用者負担額"
        Me.lblRiyousyaHutan.Top = 4.954421!
        Me.lblRiyousyaHutan.Width = 1.377953!
        '
        'lbl4TaisyoNengetsu
        '
        Me.lbl4TaisyoNengetsu.DataField = "NENDO4"
        Me.lbl4TaisyoNengetsu.Height = 0.3149606!
        Me.lbl4TaisyoNengetsu.HyperLink = Nothing
        Me.lbl4TaisyoNengetsu.Left = 1.181205!
        Me.lbl4TaisyoNengetsu.Name = "lbl4TaisyoNengetsu"
        Me.lbl4TaisyoNengetsu.Style = "text-align: center; text-justify: auto; vertical-align: middle"
        Me.lbl4TaisyoNengetsu.Text = "平成XX年 4月分"
        Me.lbl4TaisyoNengetsu.Top = 5.151274!
        Me.lbl4TaisyoNengetsu.Width = 1.574803!
        '
        'lbl4KouteiKakaku
        '
        Me.lbl4KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_4"
        Me.lbl4KouteiKakaku.Height = 0.3149606!
        Me.lbl4KouteiKakaku.HyperLink = Nothing
        Me.lbl4KouteiKakaku.Left = 2.874119!
        Me.lbl4KouteiKakaku.Name = "lbl4KouteiKakaku"
        Me.lbl4KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl4KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl4KouteiKakaku.Top = 5.151274!
        Me.lbl4KouteiKakaku.Width = 1.338583!
        '
        'lbl4RiyousyaHutan
        '
        Me.lbl4RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU4"
        Me.lbl4RiyousyaHutan.Height = 0.1968504!
        Me.lbl4RiyousyaHutan.HyperLink = Nothing
        Me.lbl4RiyousyaHutan.Left = 4.448923!
        Me.lbl4RiyousyaHutan.Name = "lbl4RiyousyaHutan"
        Me.lbl4RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl4RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl4RiyousyaHutan.Top = 5.269378!
        Me.lbl4RiyousyaHutan.Width = 1.141732!
        '
        'lbl4Kyuhugaku
        '
        Me.lbl4Kyuhugaku.DataField = "KYUHUGAKU_JIDOU4"
        Me.lbl4Kyuhugaku.Height = 0.1968504!
        Me.lbl4Kyuhugaku.HyperLink = Nothing
        Me.lbl4Kyuhugaku.Left = 5.826877!
        Me.lbl4Kyuhugaku.Name = "lbl4Kyuhugaku"
        Me.lbl4Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl4Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl4Kyuhugaku.Top = 5.269378!
        Me.lbl4Kyuhugaku.Width = 1.141732!
        '
        'lbl5TaisyoNengetsu
        '
        Me.lbl5TaisyoNengetsu.DataField = "NENDO5"
        Me.lbl5TaisyoNengetsu.Height = 0.3149606!
        Me.lbl5TaisyoNengetsu.HyperLink = Nothing
        Me.lbl5TaisyoNengetsu.Left = 1.181102!
        Me.lbl5TaisyoNengetsu.Name = "lbl5TaisyoNengetsu"
        Me.lbl5TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl5TaisyoNengetsu.Text = "平成XX年 5月分"
        Me.lbl5TaisyoNengetsu.Top = 5.466142!
        Me.lbl5TaisyoNengetsu.Width = 1.574803!
        '
        'lbl5KouteiKakaku
        '
        Me.lbl5KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_5"
        Me.lbl5KouteiKakaku.Height = 0.3149606!
        Me.lbl5KouteiKakaku.HyperLink = Nothing
        Me.lbl5KouteiKakaku.Left = 2.874119!
        Me.lbl5KouteiKakaku.Name = "lbl5KouteiKakaku"
        Me.lbl5KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl5KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl5KouteiKakaku.Top = 5.466228!
        Me.lbl5KouteiKakaku.Width = 1.338583!
        '
        'lbl5RiyousyaHutan
        '
        Me.lbl5RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU5"
        Me.lbl5RiyousyaHutan.Height = 0.1968504!
        Me.lbl5RiyousyaHutan.HyperLink = Nothing
        Me.lbl5RiyousyaHutan.Left = 4.448923!
        Me.lbl5RiyousyaHutan.Name = "lbl5RiyousyaHutan"
        Me.lbl5RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl5RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl5RiyousyaHutan.Top = 5.584337!
        Me.lbl5RiyousyaHutan.Width = 1.141732!
        '
        'lbl5Kyuhugaku
        '
        Me.lbl5Kyuhugaku.DataField = "KYUHUGAKU_JIDOU5"
        Me.lbl5Kyuhugaku.Height = 0.1968504!
        Me.lbl5Kyuhugaku.HyperLink = Nothing
        Me.lbl5Kyuhugaku.Left = 5.826877!
        Me.lbl5Kyuhugaku.Name = "lbl5Kyuhugaku"
        Me.lbl5Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl5Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl5Kyuhugaku.Top = 5.584337!
        Me.lbl5Kyuhugaku.Width = 1.141732!
        '
        'lbl6TaisyoNengetsu
        '
        Me.lbl6TaisyoNengetsu.DataField = "NENDO6"
        Me.lbl6TaisyoNengetsu.Height = 0.3149606!
        Me.lbl6TaisyoNengetsu.HyperLink = Nothing
        Me.lbl6TaisyoNengetsu.Left = 1.181205!
        Me.lbl6TaisyoNengetsu.Name = "lbl6TaisyoNengetsu"
        Me.lbl6TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl6TaisyoNengetsu.Text = "平成XX年 6月分"
        Me.lbl6TaisyoNengetsu.Top = 5.781188!
        Me.lbl6TaisyoNengetsu.Width = 1.574803!
        '
        'lbl6KouteiKakaku
        '
        Me.lbl6KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_6"
        Me.lbl6KouteiKakaku.Height = 0.3149606!
        Me.lbl6KouteiKakaku.HyperLink = Nothing
        Me.lbl6KouteiKakaku.Left = 2.874119!
        Me.lbl6KouteiKakaku.Name = "lbl6KouteiKakaku"
        Me.lbl6KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl6KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl6KouteiKakaku.Top = 5.781188!
        Me.lbl6KouteiKakaku.Width = 1.338583!
        '
        'lbl6RiyousyaHutan
        '
        Me.lbl6RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU6"
        Me.lbl6RiyousyaHutan.Height = 0.1968504!
        Me.lbl6RiyousyaHutan.HyperLink = Nothing
        Me.lbl6RiyousyaHutan.Left = 4.448923!
        Me.lbl6RiyousyaHutan.Name = "lbl6RiyousyaHutan"
        Me.lbl6RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl6RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl6RiyousyaHutan.Top = 5.899297!
        Me.lbl6RiyousyaHutan.Width = 1.141732!
        '
        'lbl6Kyuhugaku
        '
        Me.lbl6Kyuhugaku.DataField = "KYUHUGAKU_JIDOU6"
        Me.lbl6Kyuhugaku.Height = 0.1968504!
        Me.lbl6Kyuhugaku.HyperLink = Nothing
        Me.lbl6Kyuhugaku.Left = 5.826877!
        Me.lbl6Kyuhugaku.Name = "lbl6Kyuhugaku"
        Me.lbl6Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl6Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl6Kyuhugaku.Top = 5.899297!
        Me.lbl6Kyuhugaku.Width = 1.141732!
        '
        'lbl7TaisyoNengetsu
        '
        Me.lbl7TaisyoNengetsu.DataField = "NENDO7"
        Me.lbl7TaisyoNengetsu.Height = 0.3149606!
        Me.lbl7TaisyoNengetsu.HyperLink = Nothing
        Me.lbl7TaisyoNengetsu.Left = 1.181205!
        Me.lbl7TaisyoNengetsu.Name = "lbl7TaisyoNengetsu"
        Me.lbl7TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl7TaisyoNengetsu.Text = "平成XX年 7月分"
        Me.lbl7TaisyoNengetsu.Top = 6.096148!
        Me.lbl7TaisyoNengetsu.Width = 1.574803!
        '
        'lbl7KouteiKakaku
        '
        Me.lbl7KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_7"
        Me.lbl7KouteiKakaku.Height = 0.3149606!
        Me.lbl7KouteiKakaku.HyperLink = Nothing
        Me.lbl7KouteiKakaku.Left = 2.874119!
        Me.lbl7KouteiKakaku.Name = "lbl7KouteiKakaku"
        Me.lbl7KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl7KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl7KouteiKakaku.Top = 6.096148!
        Me.lbl7KouteiKakaku.Width = 1.338583!
        '
        'lbl7RiyousyaHutan
        '
        Me.lbl7RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU7"
        Me.lbl7RiyousyaHutan.Height = 0.1968504!
        Me.lbl7RiyousyaHutan.HyperLink = Nothing
        Me.lbl7RiyousyaHutan.Left = 4.448923!
        Me.lbl7RiyousyaHutan.Name = "lbl7RiyousyaHutan"
        Me.lbl7RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl7RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl7RiyousyaHutan.Top = 6.214259!
        Me.lbl7RiyousyaHutan.Width = 1.141732!
        '
        'lbl7Kyuhugaku
        '
        Me.lbl7Kyuhugaku.DataField = "KYUHUGAKU_JIDOU7"
        Me.lbl7Kyuhugaku.Height = 0.1968504!
        Me.lbl7Kyuhugaku.HyperLink = Nothing
        Me.lbl7Kyuhugaku.Left = 5.826877!
        Me.lbl7Kyuhugaku.Name = "lbl7Kyuhugaku"
        Me.lbl7Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl7Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl7Kyuhugaku.Top = 6.214259!
        Me.lbl7Kyuhugaku.Width = 1.141732!
        '
        'lbl8TaisyoNengetsu
        '
        Me.lbl8TaisyoNengetsu.DataField = "NENDO8"
        Me.lbl8TaisyoNengetsu.Height = 0.3149606!
        Me.lbl8TaisyoNengetsu.HyperLink = Nothing
        Me.lbl8TaisyoNengetsu.Left = 1.181205!
        Me.lbl8TaisyoNengetsu.Name = "lbl8TaisyoNengetsu"
        Me.lbl8TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl8TaisyoNengetsu.Text = "平成XX年 8月分"
        Me.lbl8TaisyoNengetsu.Top = 6.411109!
        Me.lbl8TaisyoNengetsu.Width = 1.574803!
        '
        'lbl8KouteiKakaku
        '
        Me.lbl8KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_8"
        Me.lbl8KouteiKakaku.Height = 0.3149606!
        Me.lbl8KouteiKakaku.HyperLink = Nothing
        Me.lbl8KouteiKakaku.Left = 2.874119!
        Me.lbl8KouteiKakaku.Name = "lbl8KouteiKakaku"
        Me.lbl8KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl8KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl8KouteiKakaku.Top = 6.411109!
        Me.lbl8KouteiKakaku.Width = 1.338583!
        '
        'lbl8RiyousyaHutan
        '
        Me.lbl8RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU8"
        Me.lbl8RiyousyaHutan.Height = 0.1968504!
        Me.lbl8RiyousyaHutan.HyperLink = Nothing
        Me.lbl8RiyousyaHutan.Left = 4.448923!
        Me.lbl8RiyousyaHutan.Name = "lbl8RiyousyaHutan"
        Me.lbl8RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl8RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl8RiyousyaHutan.Top = 6.529219!
        Me.lbl8RiyousyaHutan.Width = 1.141732!
        '
        'lbl8Kyuhugaku
        '
        Me.lbl8Kyuhugaku.DataField = "KYUHUGAKU_JIDOU8"
        Me.lbl8Kyuhugaku.Height = 0.1968504!
        Me.lbl8Kyuhugaku.HyperLink = Nothing
        Me.lbl8Kyuhugaku.Left = 5.826877!
        Me.lbl8Kyuhugaku.Name = "lbl8Kyuhugaku"
        Me.lbl8Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl8Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl8Kyuhugaku.Top = 6.529219!
        Me.lbl8Kyuhugaku.Width = 1.141732!
        '
        'lbl9TaisyoNengetsu
        '
        Me.lbl9TaisyoNengetsu.DataField = "NENDO9"
        Me.lbl9TaisyoNengetsu.Height = 0.3149606!
        Me.lbl9TaisyoNengetsu.HyperLink = Nothing
        Me.lbl9TaisyoNengetsu.Left = 1.181205!
        Me.lbl9TaisyoNengetsu.Name = "lbl9TaisyoNengetsu"
        Me.lbl9TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl9TaisyoNengetsu.Text = "平成XX年 9月分"
        Me.lbl9TaisyoNengetsu.Top = 6.726069!
        Me.lbl9TaisyoNengetsu.Width = 1.574803!
        '
        'lbl9KouteiKakaku
        '
        Me.lbl9KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_9"
        Me.lbl9KouteiKakaku.Height = 0.3149606!
        Me.lbl9KouteiKakaku.HyperLink = Nothing
        Me.lbl9KouteiKakaku.Left = 2.874119!
        Me.lbl9KouteiKakaku.Name = "lbl9KouteiKakaku"
        Me.lbl9KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl9KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl9KouteiKakaku.Top = 6.726069!
        Me.lbl9KouteiKakaku.Width = 1.338583!
        '
        'lbl9RiyousyaHutan
        '
        Me.lbl9RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU9"
        Me.lbl9RiyousyaHutan.Height = 0.1968504!
        Me.lbl9RiyousyaHutan.HyperLink = Nothing
        Me.lbl9RiyousyaHutan.Left = 4.448923!
        Me.lbl9RiyousyaHutan.Name = "lbl9RiyousyaHutan"
        Me.lbl9RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl9RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl9RiyousyaHutan.Top = 6.84418!
        Me.lbl9RiyousyaHutan.Width = 1.141732!
        '
        'lbl9Kyuhugaku
        '
        Me.lbl9Kyuhugaku.DataField = "KYUHUGAKU_JIDOU9"
        Me.lbl9Kyuhugaku.Height = 0.1968504!
        Me.lbl9Kyuhugaku.HyperLink = Nothing
        Me.lbl9Kyuhugaku.Left = 5.826877!
        Me.lbl9Kyuhugaku.Name = "lbl9Kyuhugaku"
        Me.lbl9Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl9Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl9Kyuhugaku.Top = 6.84418!
        Me.lbl9Kyuhugaku.Width = 1.141732!
        '
        'lbl10TaisyoNengetsu
        '
        Me.lbl10TaisyoNengetsu.DataField = "NENDO10"
        Me.lbl10TaisyoNengetsu.Height = 0.3149606!
        Me.lbl10TaisyoNengetsu.HyperLink = Nothing
        Me.lbl10TaisyoNengetsu.Left = 1.181205!
        Me.lbl10TaisyoNengetsu.Name = "lbl10TaisyoNengetsu"
        Me.lbl10TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl10TaisyoNengetsu.Text = "平成XX年 10月分"
        Me.lbl10TaisyoNengetsu.Top = 7.041031!
        Me.lbl10TaisyoNengetsu.Width = 1.574803!
        '
        'lbl10KouteiKakaku
        '
        Me.lbl10KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_10"
        Me.lbl10KouteiKakaku.Height = 0.3149606!
        Me.lbl10KouteiKakaku.HyperLink = Nothing
        Me.lbl10KouteiKakaku.Left = 2.874119!
        Me.lbl10KouteiKakaku.Name = "lbl10KouteiKakaku"
        Me.lbl10KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl10KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl10KouteiKakaku.Top = 7.041031!
        Me.lbl10KouteiKakaku.Width = 1.338583!
        '
        'lbl10RiyousyaHutan
        '
        Me.lbl10RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU10"
        Me.lbl10RiyousyaHutan.Height = 0.1968504!
        Me.lbl10RiyousyaHutan.HyperLink = Nothing
        Me.lbl10RiyousyaHutan.Left = 4.448923!
        Me.lbl10RiyousyaHutan.Name = "lbl10RiyousyaHutan"
        Me.lbl10RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl10RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl10RiyousyaHutan.Top = 7.159141!
        Me.lbl10RiyousyaHutan.Width = 1.141732!
        '
        'lbl10Kyuhugaku
        '
        Me.lbl10Kyuhugaku.DataField = "KYUHUGAKU_JIDOU10"
        Me.lbl10Kyuhugaku.Height = 0.1968504!
        Me.lbl10Kyuhugaku.HyperLink = Nothing
        Me.lbl10Kyuhugaku.Left = 5.826877!
        Me.lbl10Kyuhugaku.Name = "lbl10Kyuhugaku"
        Me.lbl10Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl10Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl10Kyuhugaku.Top = 7.159141!
        Me.lbl10Kyuhugaku.Width = 1.141732!
        '
        'lbl11TaisyoNengetsu
        '
        Me.lbl11TaisyoNengetsu.DataField = "NENDO11"
        Me.lbl11TaisyoNengetsu.Height = 0.3149606!
        Me.lbl11TaisyoNengetsu.HyperLink = Nothing
        Me.lbl11TaisyoNengetsu.Left = 1.181205!
        Me.lbl11TaisyoNengetsu.Name = "lbl11TaisyoNengetsu"
        Me.lbl11TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl11TaisyoNengetsu.Text = "平成XX年 11月分"
        Me.lbl11TaisyoNengetsu.Top = 7.355992!
        Me.lbl11TaisyoNengetsu.Width = 1.574803!
        '
        'lbl11KouteiKakaku
        '
        Me.lbl11KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_11"
        Me.lbl11KouteiKakaku.Height = 0.3149606!
        Me.lbl11KouteiKakaku.HyperLink = Nothing
        Me.lbl11KouteiKakaku.Left = 2.874119!
        Me.lbl11KouteiKakaku.Name = "lbl11KouteiKakaku"
        Me.lbl11KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl11KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl11KouteiKakaku.Top = 7.355992!
        Me.lbl11KouteiKakaku.Width = 1.338583!
        '
        'lbl11RiyousyaHutan
        '
        Me.lbl11RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU11"
        Me.lbl11RiyousyaHutan.Height = 0.1968504!
        Me.lbl11RiyousyaHutan.HyperLink = Nothing
        Me.lbl11RiyousyaHutan.Left = 4.448923!
        Me.lbl11RiyousyaHutan.Name = "lbl11RiyousyaHutan"
        Me.lbl11RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl11RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl11RiyousyaHutan.Top = 7.4741!
        Me.lbl11RiyousyaHutan.Width = 1.141732!
        '
        'lbl11Kyuhugaku
        '
        Me.lbl11Kyuhugaku.DataField = "KYUHUGAKU_JIDOU11"
        Me.lbl11Kyuhugaku.Height = 0.1968504!
        Me.lbl11Kyuhugaku.HyperLink = Nothing
        Me.lbl11Kyuhugaku.Left = 5.826877!
        Me.lbl11Kyuhugaku.Name = "lbl11Kyuhugaku"
        Me.lbl11Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl11Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl11Kyuhugaku.Top = 7.4741!
        Me.lbl11Kyuhugaku.Width = 1.141732!
        '
        'lbl12TaisyoNengetsu
        '
        Me.lbl12TaisyoNengetsu.DataField = "NENDO12"
        Me.lbl12TaisyoNengetsu.Height = 0.3149606!
        Me.lbl12TaisyoNengetsu.HyperLink = Nothing
        Me.lbl12TaisyoNengetsu.Left = 1.181205!
        Me.lbl12TaisyoNengetsu.Name = "lbl12TaisyoNengetsu"
        Me.lbl12TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl12TaisyoNengetsu.Text = "平成XX年 12月分"
        Me.lbl12TaisyoNengetsu.Top = 7.670951!
        Me.lbl12TaisyoNengetsu.Width = 1.574803!
        '
        'lbl12KouteiKakaku
        '
        Me.lbl12KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_12"
        Me.lbl12KouteiKakaku.Height = 0.3149606!
        Me.lbl12KouteiKakaku.HyperLink = Nothing
        Me.lbl12KouteiKakaku.Left = 2.874119!
        Me.lbl12KouteiKakaku.Name = "lbl12KouteiKakaku"
        Me.lbl12KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl12KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl12KouteiKakaku.Top = 7.670951!
        Me.lbl12KouteiKakaku.Width = 1.338583!
        '
        'lbl12RiyousyaHutan
        '
        Me.lbl12RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU12"
        Me.lbl12RiyousyaHutan.Height = 0.1968504!
        Me.lbl12RiyousyaHutan.HyperLink = Nothing
        Me.lbl12RiyousyaHutan.Left = 4.448923!
        Me.lbl12RiyousyaHutan.Name = "lbl12RiyousyaHutan"
        Me.lbl12RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl12RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl12RiyousyaHutan.Top = 7.789063!
        Me.lbl12RiyousyaHutan.Width = 1.141732!
        '
        'lbl12Kyuhugaku
        '
        Me.lbl12Kyuhugaku.DataField = "KYUHUGAKU_JIDOU12"
        Me.lbl12Kyuhugaku.Height = 0.1968504!
        Me.lbl12Kyuhugaku.HyperLink = Nothing
        Me.lbl12Kyuhugaku.Left = 5.826877!
        Me.lbl12Kyuhugaku.Name = "lbl12Kyuhugaku"
        Me.lbl12Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl12Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl12Kyuhugaku.Top = 7.789063!
        Me.lbl12Kyuhugaku.Width = 1.141732!
        '
        'lbl1TaisyoNengetsu
        '
        Me.lbl1TaisyoNengetsu.DataField = "NENDO1"
        Me.lbl1TaisyoNengetsu.Height = 0.3149606!
        Me.lbl1TaisyoNengetsu.HyperLink = Nothing
        Me.lbl1TaisyoNengetsu.Left = 1.181205!
        Me.lbl1TaisyoNengetsu.Name = "lbl1TaisyoNengetsu"
        Me.lbl1TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl1TaisyoNengetsu.Text = "平成XX年 1月分"
        Me.lbl1TaisyoNengetsu.Top = 7.985913!
        Me.lbl1TaisyoNengetsu.Width = 1.574803!
        '
        'lbl1KouteiKakaku
        '
        Me.lbl1KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_1"
        Me.lbl1KouteiKakaku.Height = 0.3149606!
        Me.lbl1KouteiKakaku.HyperLink = Nothing
        Me.lbl1KouteiKakaku.Left = 2.874119!
        Me.lbl1KouteiKakaku.Name = "lbl1KouteiKakaku"
        Me.lbl1KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl1KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl1KouteiKakaku.Top = 7.985913!
        Me.lbl1KouteiKakaku.Width = 1.338583!
        '
        'lbl1RiyousyaHutan
        '
        Me.lbl1RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU1"
        Me.lbl1RiyousyaHutan.Height = 0.1968504!
        Me.lbl1RiyousyaHutan.HyperLink = Nothing
        Me.lbl1RiyousyaHutan.Left = 4.448923!
        Me.lbl1RiyousyaHutan.Name = "lbl1RiyousyaHutan"
        Me.lbl1RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl1RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl1RiyousyaHutan.Top = 8.104023!
        Me.lbl1RiyousyaHutan.Width = 1.141732!
        '
        'lbl1Kyuhugaku
        '
        Me.lbl1Kyuhugaku.DataField = "KYUHUGAKU_JIDOU1"
        Me.lbl1Kyuhugaku.Height = 0.1968504!
        Me.lbl1Kyuhugaku.HyperLink = Nothing
        Me.lbl1Kyuhugaku.Left = 5.826877!
        Me.lbl1Kyuhugaku.Name = "lbl1Kyuhugaku"
        Me.lbl1Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl1Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl1Kyuhugaku.Top = 8.104023!
        Me.lbl1Kyuhugaku.Width = 1.141732!
        '
        'lbl2TaisyoNengetsu
        '
        Me.lbl2TaisyoNengetsu.DataField = "NENDO2"
        Me.lbl2TaisyoNengetsu.Height = 0.3149606!
        Me.lbl2TaisyoNengetsu.HyperLink = Nothing
        Me.lbl2TaisyoNengetsu.Left = 1.181205!
        Me.lbl2TaisyoNengetsu.Name = "lbl2TaisyoNengetsu"
        Me.lbl2TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl2TaisyoNengetsu.Text = "平成XX年 2月分"
        Me.lbl2TaisyoNengetsu.Top = 8.300873!
        Me.lbl2TaisyoNengetsu.Width = 1.574803!
        '
        'lbl2KouteiKakaku
        '
        Me.lbl2KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_2"
        Me.lbl2KouteiKakaku.Height = 0.3149606!
        Me.lbl2KouteiKakaku.HyperLink = Nothing
        Me.lbl2KouteiKakaku.Left = 2.874119!
        Me.lbl2KouteiKakaku.Name = "lbl2KouteiKakaku"
        Me.lbl2KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl2KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl2KouteiKakaku.Top = 8.300873!
        Me.lbl2KouteiKakaku.Width = 1.338583!
        '
        'lbl2RiyousyaHutan
        '
        Me.lbl2RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU2"
        Me.lbl2RiyousyaHutan.Height = 0.1968504!
        Me.lbl2RiyousyaHutan.HyperLink = Nothing
        Me.lbl2RiyousyaHutan.Left = 4.448923!
        Me.lbl2RiyousyaHutan.Name = "lbl2RiyousyaHutan"
        Me.lbl2RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl2RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl2RiyousyaHutan.Top = 8.418983!
        Me.lbl2RiyousyaHutan.Width = 1.141732!
        '
        'lbl2Kyuhugaku
        '
        Me.lbl2Kyuhugaku.DataField = "KYUHUGAKU_JIDOU2"
        Me.lbl2Kyuhugaku.Height = 0.1968504!
        Me.lbl2Kyuhugaku.HyperLink = Nothing
        Me.lbl2Kyuhugaku.Left = 5.826877!
        Me.lbl2Kyuhugaku.Name = "lbl2Kyuhugaku"
        Me.lbl2Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl2Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl2Kyuhugaku.Top = 8.418983!
        Me.lbl2Kyuhugaku.Width = 1.141732!
        '
        'lbl3TaisyoNengetsu
        '
        Me.lbl3TaisyoNengetsu.DataField = "NENDO3"
        Me.lbl3TaisyoNengetsu.Height = 0.3149606!
        Me.lbl3TaisyoNengetsu.HyperLink = Nothing
        Me.lbl3TaisyoNengetsu.Left = 1.181205!
        Me.lbl3TaisyoNengetsu.Name = "lbl3TaisyoNengetsu"
        Me.lbl3TaisyoNengetsu.Style = "text-align: center; vertical-align: middle"
        Me.lbl3TaisyoNengetsu.Text = "平成XX年 3月分"
        Me.lbl3TaisyoNengetsu.Top = 8.615833!
        Me.lbl3TaisyoNengetsu.Width = 1.574803!
        '
        'lbl3KouteiKakaku
        '
        Me.lbl3KouteiKakaku.DataField = "KOUTEIKAKAKU_JIDOU_3"
        Me.lbl3KouteiKakaku.Height = 0.3149606!
        Me.lbl3KouteiKakaku.HyperLink = Nothing
        Me.lbl3KouteiKakaku.Left = 2.874119!
        Me.lbl3KouteiKakaku.Name = "lbl3KouteiKakaku"
        Me.lbl3KouteiKakaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl3KouteiKakaku.Text = "XXX,XXX円"
        Me.lbl3KouteiKakaku.Top = 8.615833!
        Me.lbl3KouteiKakaku.Width = 1.338583!
        '
        'lbl3RiyousyaHutan
        '
        Me.lbl3RiyousyaHutan.DataField = "RIYOUSHAFUTANGAKU3"
        Me.lbl3RiyousyaHutan.Height = 0.1968504!
        Me.lbl3RiyousyaHutan.HyperLink = Nothing
        Me.lbl3RiyousyaHutan.Left = 4.448923!
        Me.lbl3RiyousyaHutan.Name = "lbl3RiyousyaHutan"
        Me.lbl3RiyousyaHutan.Style = "text-align: right; vertical-align: middle"
        Me.lbl3RiyousyaHutan.Text = "XXX,XXX円"
        Me.lbl3RiyousyaHutan.Top = 8.733944!
        Me.lbl3RiyousyaHutan.Width = 1.141732!
        '
        'lbl3Kyuhugaku
        '
        Me.lbl3Kyuhugaku.DataField = "KYUHUGAKU_JIDOU3"
        Me.lbl3Kyuhugaku.Height = 0.1968504!
        Me.lbl3Kyuhugaku.HyperLink = Nothing
        Me.lbl3Kyuhugaku.Left = 5.826877!
        Me.lbl3Kyuhugaku.Name = "lbl3Kyuhugaku"
        Me.lbl3Kyuhugaku.Style = "text-align: right; vertical-align: middle"
        Me.lbl3Kyuhugaku.Text = "XXX,XXX円"
        Me.lbl3Kyuhugaku.Top = 8.733944!
        Me.lbl3Kyuhugaku.Width = 1.141732!
        '
        'linSotoUe
        '
        Me.linSotoUe.Height = 0.0!
        Me.linSotoUe.Left = 1.181205!
        Me.linSotoUe.LineWeight = 2.0!
        Me.linSotoUe.Name = "linSotoUe"
        Me.linSotoUe.Top = 4.836308!
        Me.linSotoUe.Width = 5.905514!
        Me.linSotoUe.X1 = 1.181205!
        Me.linSotoUe.X2 = 7.086719!
        Me.linSotoUe.Y1 = 4.836308!
        Me.linSotoUe.Y2 = 4.836308!
        '
        'linSotoSita
        '
        Me.linSotoSita.Height = 0.0!
        Me.linSotoSita.Left = 1.181205!
        Me.linSotoSita.LineWeight = 2.0!
        Me.linSotoSita.Name = "linSotoSita"
        Me.linSotoSita.Top = 8.930794!
        Me.linSotoSita.Width = 5.905514!
        Me.linSotoSita.X1 = 1.181205!
        Me.linSotoSita.X2 = 7.086719!
        Me.linSotoSita.Y1 = 8.930794!
        Me.linSotoSita.Y2 = 8.930794!
        '
        'linSotoMigi
        '
        Me.linSotoMigi.Height = 4.094486!
        Me.linSotoMigi.Left = 7.086719!
        Me.linSotoMigi.LineWeight = 2.0!
        Me.linSotoMigi.Name = "linSotoMigi"
        Me.linSotoMigi.Top = 4.836308!
        Me.linSotoMigi.Width = 0.0!
        Me.linSotoMigi.X1 = 7.086719!
        Me.linSotoMigi.X2 = 7.086719!
        Me.linSotoMigi.Y1 = 4.836308!
        Me.linSotoMigi.Y2 = 8.930794!
        '
        'lin4Ue
        '
        Me.lin4Ue.Height = 0.0!
        Me.lin4Ue.Left = 1.181205!
        Me.lin4Ue.LineWeight = 2.0!
        Me.lin4Ue.Name = "lin4Ue"
        Me.lin4Ue.Top = 5.151274!
        Me.lin4Ue.Width = 5.905514!
        Me.lin4Ue.X1 = 1.181205!
        Me.lin4Ue.X2 = 7.086719!
        Me.lin4Ue.Y1 = 5.151274!
        Me.lin4Ue.Y2 = 5.151274!
        '
        'lin5Ue
        '
        Me.lin5Ue.Height = 0.0!
        Me.lin5Ue.Left = 1.181205!
        Me.lin5Ue.LineWeight = 2.0!
        Me.lin5Ue.Name = "lin5Ue"
        Me.lin5Ue.Top = 5.466228!
        Me.lin5Ue.Width = 5.905514!
        Me.lin5Ue.X1 = 1.181205!
        Me.lin5Ue.X2 = 7.086719!
        Me.lin5Ue.Y1 = 5.466228!
        Me.lin5Ue.Y2 = 5.466228!
        '
        'lin6Ue
        '
        Me.lin6Ue.Height = 0.0!
        Me.lin6Ue.Left = 1.181205!
        Me.lin6Ue.LineWeight = 2.0!
        Me.lin6Ue.Name = "lin6Ue"
        Me.lin6Ue.Top = 5.781188!
        Me.lin6Ue.Width = 5.905514!
        Me.lin6Ue.X1 = 1.181205!
        Me.lin6Ue.X2 = 7.086719!
        Me.lin6Ue.Y1 = 5.781188!
        Me.lin6Ue.Y2 = 5.781188!
        '
        'lin7Ue
        '
        Me.lin7Ue.Height = 0.0!
        Me.lin7Ue.Left = 1.181205!
        Me.lin7Ue.LineWeight = 2.0!
        Me.lin7Ue.Name = "lin7Ue"
        Me.lin7Ue.Top = 6.096148!
        Me.lin7Ue.Width = 5.905514!
        Me.lin7Ue.X1 = 1.181205!
        Me.lin7Ue.X2 = 7.086719!
        Me.lin7Ue.Y1 = 6.096148!
        Me.lin7Ue.Y2 = 6.096148!
        '
        'lin8Ue
        '
        Me.lin8Ue.Height = 0.0!
        Me.lin8Ue.Left = 1.181205!
        Me.lin8Ue.LineWeight = 2.0!
        Me.lin8Ue.Name = "lin8Ue"
        Me.lin8Ue.Top = 6.411109!
        Me.lin8Ue.Width = 5.905514!
        Me.lin8Ue.X1 = 1.181205!
        Me.lin8Ue.X2 = 7.086719!
        Me.lin8Ue.Y1 = 6.411109!
        Me.lin8Ue.Y2 = 6.411109!
        '
        'lin10Ue
        '
        Me.lin10Ue.Height = 0.0!
        Me.lin10Ue.Left = 1.181205!
        Me.lin10Ue.LineWeight = 2.0!
        Me.lin10Ue.Name = "lin10Ue"
        Me.lin10Ue.Top = 7.041031!
        Me.lin10Ue.Width = 5.905514!
        Me.lin10Ue.X1 = 1.181205!
        Me.lin10Ue.X2 = 7.086719!
        Me.lin10Ue.Y1 = 7.041031!
        Me.lin10Ue.Y2 = 7.041031!
        '
        'lin9Ue
        '
        Me.lin9Ue.Height = 0.0!
        Me.lin9Ue.Left = 1.181205!
        Me.lin9Ue.LineWeight = 2.0!
        Me.lin9Ue.Name = "lin9Ue"
        Me.lin9Ue.Top = 6.726069!
        Me.lin9Ue.Width = 5.905514!
        Me.lin9Ue.X1 = 1.181205!
        Me.lin9Ue.X2 = 7.086719!
        Me.lin9Ue.Y1 = 6.726069!
        Me.lin9Ue.Y2 = 6.726069!
        '
        'lin11Ue
        '
        Me.lin11Ue.Height = 0.0!
        Me.lin11Ue.Left = 1.181205!
        Me.lin11Ue.LineWeight = 2.0!
        Me.lin11Ue.Name = "lin11Ue"
        Me.lin11Ue.Top = 7.355992!
        Me.lin11Ue.Width = 5.905514!
        Me.lin11Ue.X1 = 1.181205!
        Me.lin11Ue.X2 = 7.086719!
        Me.lin11Ue.Y1 = 7.355992!
        Me.lin11Ue.Y2 = 7.355992!
        '
        'lin12Ue
        '
        Me.lin12Ue.Height = 0.0!
        Me.lin12Ue.Left = 1.181205!
        Me.lin12Ue.LineWeight = 2.0!
        Me.lin12Ue.Name = "lin12Ue"
        Me.lin12Ue.Top = 7.670951!
        Me.lin12Ue.Width = 5.905514!
        Me.lin12Ue.X1 = 1.181205!
        Me.lin12Ue.X2 = 7.086719!
        Me.lin12Ue.Y1 = 7.670951!
        Me.lin12Ue.Y2 = 7.670951!
        '
        'lin1Ue
        '
        Me.lin1Ue.Height = 0.0!
        Me.lin1Ue.Left = 1.181205!
        Me.lin1Ue.LineWeight = 2.0!
        Me.lin1Ue.Name = "lin1Ue"
        Me.lin1Ue.Top = 7.985913!
        Me.lin1Ue.Width = 5.905514!
        Me.lin1Ue.X1 = 1.181205!
        Me.lin1Ue.X2 = 7.086719!
        Me.lin1Ue.Y1 = 7.985913!
        Me.lin1Ue.Y2 = 7.985913!
        '
        'lin2Ue
        '
        Me.lin2Ue.Height = 0.0!
        Me.lin2Ue.Left = 1.181205!
        Me.lin2Ue.LineWeight = 2.0!
        Me.lin2Ue.Name = "lin2Ue"
        Me.lin2Ue.Top = 8.300873!
        Me.lin2Ue.Width = 5.905514!
        Me.lin2Ue.X1 = 1.181205!
        Me.lin2Ue.X2 = 7.086719!
        Me.lin2Ue.Y1 = 8.300873!
        Me.lin2Ue.Y2 = 8.300873!
        '
        'lin3Ue
        '
        Me.lin3Ue.Height = 0.0!
        Me.lin3Ue.Left = 1.181205!
        Me.lin3Ue.LineWeight = 2.0!
        Me.lin3Ue.Name = "lin3Ue"
        Me.lin3Ue.Top = 8.615833!
        Me.lin3Ue.Width = 5.905514!
        Me.lin3Ue.X1 = 1.181205!
        Me.lin3Ue.X2 = 7.086719!
        Me.lin3Ue.Y1 = 8.615833!
        Me.lin3Ue.Y2 = 8.615833!
        '
        'linSotoHidari
        '
        Me.linSotoHidari.Height = 4.094483!
        Me.linSotoHidari.Left = 1.181205!
        Me.linSotoHidari.LineWeight = 2.0!
        Me.linSotoHidari.Name = "linSotoHidari"
        Me.linSotoHidari.Top = 4.836308!
        Me.linSotoHidari.Width = 0.0!
        Me.linSotoHidari.X1 = 1.181205!
        Me.linSotoHidari.X2 = 1.181205!
        Me.linSotoHidari.Y1 = 4.836308!
        Me.linSotoHidari.Y2 = 8.930791!
        '
        'linNakaHidari
        '
        Me.linNakaHidari.Height = 4.094483!
        Me.linNakaHidari.Left = 2.75601!
        Me.linNakaHidari.LineWeight = 2.0!
        Me.linNakaHidari.Name = "linNakaHidari"
        Me.linNakaHidari.Top = 4.836308!
        Me.linNakaHidari.Width = 0.0!
        Me.linNakaHidari.X1 = 2.75601!
        Me.linNakaHidari.X2 = 2.75601!
        Me.linNakaHidari.Y1 = 4.836308!
        Me.linNakaHidari.Y2 = 8.930791!
        '
        'Line1
        '
        Me.Line1.Height = 0.1968532!
        Me.Line1.Left = 4.330812!
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 4.954421!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 4.330812!
        Me.Line1.X2 = 4.330812!
        Me.Line1.Y1 = 4.954421!
        Me.Line1.Y2 = 5.151274!
        '
        'Line2
        '
        Me.Line2.Height = 0.1968489!
        Me.Line2.Left = 4.330812!
        Me.Line2.LineWeight = 2.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 5.269378!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 4.330812!
        Me.Line2.X2 = 4.330812!
        Me.Line2.Y1 = 5.269378!
        Me.Line2.Y2 = 5.466227!
        '
        'Line3
        '
        Me.Line3.Height = 0.1968508!
        Me.Line3.Left = 4.330812!
        Me.Line3.LineWeight = 2.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 5.584338!
        Me.Line3.Width = 0.0!
        Me.Line3.X1 = 4.330812!
        Me.Line3.X2 = 4.330812!
        Me.Line3.Y1 = 5.584338!
        Me.Line3.Y2 = 5.781189!
        '
        'Line4
        '
        Me.Line4.Height = 0.1968517!
        Me.Line4.Left = 4.330812!
        Me.Line4.LineWeight = 2.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 5.899297!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 4.330812!
        Me.Line4.X2 = 4.330812!
        Me.Line4.Y1 = 5.899297!
        Me.Line4.Y2 = 6.096149!
        '
        'Line5
        '
        Me.Line5.Height = 0.1968517!
        Me.Line5.Left = 4.330812!
        Me.Line5.LineWeight = 2.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 6.214259!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 4.330812!
        Me.Line5.X2 = 4.330812!
        Me.Line5.Y1 = 6.214259!
        Me.Line5.Y2 = 6.411111!
        '
        'Line6
        '
        Me.Line6.Height = 0.1968527!
        Me.Line6.Left = 4.330812!
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 6.529219!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 4.330812!
        Me.Line6.X2 = 4.330812!
        Me.Line6.Y1 = 6.529219!
        Me.Line6.Y2 = 6.726072!
        '
        'Line7
        '
        Me.Line7.Height = 0.1968517!
        Me.Line7.Left = 4.330812!
        Me.Line7.LineWeight = 2.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 6.84418!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 4.330812!
        Me.Line7.X2 = 4.330812!
        Me.Line7.Y1 = 6.84418!
        Me.Line7.Y2 = 7.041032!
        '
        'Line8
        '
        Me.Line8.Height = 0.1968532!
        Me.Line8.Left = 4.330812!
        Me.Line8.LineWeight = 2.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 7.159141!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 4.330812!
        Me.Line8.X2 = 4.330812!
        Me.Line8.Y1 = 7.159141!
        Me.Line8.Y2 = 7.355994!
        '
        'Line9
        '
        Me.Line9.Height = 0.1968508!
        Me.Line9.Left = 4.330812!
        Me.Line9.LineWeight = 2.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 7.474102!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 4.330812!
        Me.Line9.X2 = 4.330812!
        Me.Line9.Y1 = 7.474102!
        Me.Line9.Y2 = 7.670953!
        '
        'Line10
        '
        Me.Line10.Height = 0.1968522!
        Me.Line10.Left = 4.330812!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 7.789063!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 4.330812!
        Me.Line10.X2 = 4.330812!
        Me.Line10.Y1 = 7.789063!
        Me.Line10.Y2 = 7.985915!
        '
        'Line11
        '
        Me.Line11.Height = 0.1968517!
        Me.Line11.Left = 4.330812!
        Me.Line11.LineWeight = 2.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 8.104023!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 4.330812!
        Me.Line11.X2 = 4.330812!
        Me.Line11.Y1 = 8.104023!
        Me.Line11.Y2 = 8.300875!
        '
        'Line12
        '
        Me.Line12.Height = 0.1968498!
        Me.Line12.Left = 4.330812!
        Me.Line12.LineWeight = 2.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 8.418983!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 4.330812!
        Me.Line12.X2 = 4.330812!
        Me.Line12.Y1 = 8.418983!
        Me.Line12.Y2 = 8.615833!
        '
        'Line13
        '
        Me.Line13.Height = 0.1968451!
        Me.Line13.Left = 4.330812!
        Me.Line13.LineWeight = 2.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 8.733946!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 4.330812!
        Me.Line13.X2 = 4.330812!
        Me.Line13.Y1 = 8.733946!
        Me.Line13.Y2 = 8.930791!
        '
        'Line14
        '
        Me.Line14.Height = 0.1968532!
        Me.Line14.Left = 5.708766!
        Me.Line14.LineWeight = 2.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 4.954421!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 5.708766!
        Me.Line14.X2 = 5.708766!
        Me.Line14.Y1 = 4.954421!
        Me.Line14.Y2 = 5.151274!
        '
        'Line15
        '
        Me.Line15.Height = 0.1968489!
        Me.Line15.Left = 5.708766!
        Me.Line15.LineWeight = 2.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 5.269378!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 5.708766!
        Me.Line15.X2 = 5.708766!
        Me.Line15.Y1 = 5.269378!
        Me.Line15.Y2 = 5.466227!
        '
        'Line16
        '
        Me.Line16.Height = 0.1968508!
        Me.Line16.Left = 5.708766!
        Me.Line16.LineWeight = 2.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 5.584338!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 5.708766!
        Me.Line16.X2 = 5.708766!
        Me.Line16.Y1 = 5.584338!
        Me.Line16.Y2 = 5.781189!
        '
        'Line17
        '
        Me.Line17.Height = 0.1968517!
        Me.Line17.Left = 5.708766!
        Me.Line17.LineWeight = 2.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 5.899297!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 5.708766!
        Me.Line17.X2 = 5.708766!
        Me.Line17.Y1 = 5.899297!
        Me.Line17.Y2 = 6.096149!
        '
        'Line18
        '
        Me.Line18.Height = 0.1968517!
        Me.Line18.Left = 5.708766!
        Me.Line18.LineWeight = 2.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 6.214259!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 5.708766!
        Me.Line18.X2 = 5.708766!
        Me.Line18.Y1 = 6.214259!
        Me.Line18.Y2 = 6.411111!
        '
        'Line19
        '
        Me.Line19.Height = 0.1968508!
        Me.Line19.Left = 5.708766!
        Me.Line19.LineWeight = 2.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 6.529219!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 5.708766!
        Me.Line19.X2 = 5.708766!
        Me.Line19.Y1 = 6.529219!
        Me.Line19.Y2 = 6.72607!
        '
        'Line20
        '
        Me.Line20.Height = 0.1968508!
        Me.Line20.Left = 5.708766!
        Me.Line20.LineWeight = 2.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 6.84418!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 5.708766!
        Me.Line20.X2 = 5.708766!
        Me.Line20.Y1 = 6.84418!
        Me.Line20.Y2 = 7.041031!
        '
        'Line21
        '
        Me.Line21.Height = 0.1968532!
        Me.Line21.Left = 5.708766!
        Me.Line21.LineWeight = 2.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 7.159141!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 5.708766!
        Me.Line21.X2 = 5.708766!
        Me.Line21.Y1 = 7.159141!
        Me.Line21.Y2 = 7.355994!
        '
        'Line22
        '
        Me.Line22.Height = 0.1968508!
        Me.Line22.Left = 5.708766!
        Me.Line22.LineWeight = 2.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 7.474102!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 5.708766!
        Me.Line22.X2 = 5.708766!
        Me.Line22.Y1 = 7.474102!
        Me.Line22.Y2 = 7.670953!
        '
        'Line23
        '
        Me.Line23.Height = 0.1968498!
        Me.Line23.Left = 5.708766!
        Me.Line23.LineWeight = 2.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 7.789063!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 5.708766!
        Me.Line23.X2 = 5.708766!
        Me.Line23.Y1 = 7.789063!
        Me.Line23.Y2 = 7.985913!
        '
        'Line24
        '
        Me.Line24.Height = 0.1968517!
        Me.Line24.Left = 5.708766!
        Me.Line24.LineWeight = 2.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 8.104023!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 5.708766!
        Me.Line24.X2 = 5.708766!
        Me.Line24.Y1 = 8.104023!
        Me.Line24.Y2 = 8.300875!
        '
        'Line25
        '
        Me.Line25.Height = 0.1968498!
        Me.Line25.Left = 5.708766!
        Me.Line25.LineWeight = 2.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 8.418983!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 5.708766!
        Me.Line25.X2 = 5.708766!
        Me.Line25.Y1 = 8.418983!
        Me.Line25.Y2 = 8.615833!
        '
        'Line26
        '
        Me.Line26.Height = 0.1968451!
        Me.Line26.Left = 5.708766!
        Me.Line26.LineWeight = 2.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 8.733946!
        Me.Line26.Width = 0.0!
        Me.Line26.X1 = 5.708766!
        Me.Line26.X2 = 5.708766!
        Me.Line26.Y1 = 8.733946!
        Me.Line26.Y2 = 8.930791!
        '
        'Line27
        '
        Me.Line27.Height = 0.0!
        Me.Line27.Left = 4.330812!
        Me.Line27.LineWeight = 2.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 4.954421!
        Me.Line27.Width = 2.755907!
        Me.Line27.X1 = 4.330812!
        Me.Line27.X2 = 7.086719!
        Me.Line27.Y1 = 4.954421!
        Me.Line27.Y2 = 4.954421!
        '
        'Line28
        '
        Me.Line28.Height = 0.0!
        Me.Line28.Left = 4.330812!
        Me.Line28.LineWeight = 2.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 5.269378!
        Me.Line28.Width = 2.755904!
        Me.Line28.X1 = 4.330812!
        Me.Line28.X2 = 7.086716!
        Me.Line28.Y1 = 5.269378!
        Me.Line28.Y2 = 5.269378!
        '
        'Line29
        '
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 4.330812!
        Me.Line29.LineWeight = 2.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 5.584338!
        Me.Line29.Width = 2.755904!
        Me.Line29.X1 = 4.330812!
        Me.Line29.X2 = 7.086716!
        Me.Line29.Y1 = 5.584338!
        Me.Line29.Y2 = 5.584338!
        '
        'Line30
        '
        Me.Line30.Height = 0.0!
        Me.Line30.Left = 4.330812!
        Me.Line30.LineWeight = 2.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 5.899297!
        Me.Line30.Width = 2.755904!
        Me.Line30.X1 = 4.330812!
        Me.Line30.X2 = 7.086716!
        Me.Line30.Y1 = 5.899297!
        Me.Line30.Y2 = 5.899297!
        '
        'Line31
        '
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 4.330812!
        Me.Line31.LineWeight = 2.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 6.214259!
        Me.Line31.Width = 2.755904!
        Me.Line31.X1 = 4.330812!
        Me.Line31.X2 = 7.086716!
        Me.Line31.Y1 = 6.214259!
        Me.Line31.Y2 = 6.214259!
        '
        'Line32
        '
        Me.Line32.Height = 0.0!
        Me.Line32.Left = 4.330812!
        Me.Line32.LineWeight = 2.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 6.529219!
        Me.Line32.Width = 2.755904!
        Me.Line32.X1 = 4.330812!
        Me.Line32.X2 = 7.086716!
        Me.Line32.Y1 = 6.529219!
        Me.Line32.Y2 = 6.529219!
        '
        'Line33
        '
        Me.Line33.Height = 0.0!
        Me.Line33.Left = 4.330812!
        Me.Line33.LineWeight = 2.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 6.84418!
        Me.Line33.Width = 2.755904!
        Me.Line33.X1 = 4.330812!
        Me.Line33.X2 = 7.086716!
        Me.Line33.Y1 = 6.84418!
        Me.Line33.Y2 = 6.84418!
        '
        'Line34
        '
        Me.Line34.Height = 0.0!
        Me.Line34.Left = 4.330812!
        Me.Line34.LineWeight = 2.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 7.159141!
        Me.Line34.Width = 2.755904!
        Me.Line34.X1 = 4.330812!
        Me.Line34.X2 = 7.086716!
        Me.Line34.Y1 = 7.159141!
        Me.Line34.Y2 = 7.159141!
        '
        'Line35
        '
        Me.Line35.Height = 0.0!
        Me.Line35.Left = 4.330812!
        Me.Line35.LineWeight = 2.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 7.474102!
        Me.Line35.Width = 2.755904!
        Me.Line35.X1 = 4.330812!
        Me.Line35.X2 = 7.086716!
        Me.Line35.Y1 = 7.474102!
        Me.Line35.Y2 = 7.474102!
        '
        'Line36
        '
        Me.Line36.Height = 0.0!
        Me.Line36.Left = 4.330812!
        Me.Line36.LineWeight = 2.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 7.789063!
        Me.Line36.Width = 2.755904!
        Me.Line36.X1 = 4.330812!
        Me.Line36.X2 = 7.086716!
        Me.Line36.Y1 = 7.789063!
        Me.Line36.Y2 = 7.789063!
        '
        'Line37
        '
        Me.Line37.Height = 0.0!
        Me.Line37.Left = 4.330812!
        Me.Line37.LineWeight = 2.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 8.104023!
        Me.Line37.Width = 2.755904!
        Me.Line37.X1 = 4.330812!
        Me.Line37.X2 = 7.086716!
        Me.Line37.Y1 = 8.104023!
        Me.Line37.Y2 = 8.104023!
        '
        'Line38
        '
        Me.Line38.Height = 0.0!
        Me.Line38.Left = 4.330812!
        Me.Line38.LineWeight = 2.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 8.418983!
        Me.Line38.Width = 2.755904!
        Me.Line38.X1 = 4.330812!
        Me.Line38.X2 = 7.086716!
        Me.Line38.Y1 = 8.418983!
        Me.Line38.Y2 = 8.418983!
        '
        'Line39
        '
        Me.Line39.Height = 0.0!
        Me.Line39.Left = 4.330812!
        Me.Line39.LineWeight = 2.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 8.733946!
        Me.Line39.Width = 2.755904!
        Me.Line39.X1 = 4.330812!
        Me.Line39.X2 = 7.086716!
        Me.Line39.Y1 = 8.733946!
        Me.Line39.Y2 = 8.733946!
        '
        'Line40
        '
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 1.181205!
        Me.Line40.LineWeight = 2.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 3.418993!
        Me.Line40.Width = 5.905509!
        Me.Line40.X1 = 1.181205!
        Me.Line40.X2 = 7.086714!
        Me.Line40.Y1 = 3.418993!
        Me.Line40.Y2 = 3.418993!
        '
        'Line41
        '
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 1.181205!
        Me.Line41.LineWeight = 2.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 3.615843!
        Me.Line41.Width = 5.905509!
        Me.Line41.X1 = 1.181205!
        Me.Line41.X2 = 7.086714!
        Me.Line41.Y1 = 3.615843!
        Me.Line41.Y2 = 3.615843!
        '
        'Line42
        '
        Me.Line42.Height = 0.0!
        Me.Line42.Left = 1.181205!
        Me.Line42.LineWeight = 2.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 3.812694!
        Me.Line42.Width = 5.905509!
        Me.Line42.X1 = 1.181205!
        Me.Line42.X2 = 7.086714!
        Me.Line42.Y1 = 3.812694!
        Me.Line42.Y2 = 3.812694!
        '
        'Line43
        '
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 1.181205!
        Me.Line43.LineWeight = 2.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 4.009543!
        Me.Line43.Width = 5.905509!
        Me.Line43.X1 = 1.181205!
        Me.Line43.X2 = 7.086714!
        Me.Line43.Y1 = 4.009543!
        Me.Line43.Y2 = 4.009543!
        '
        'Line44
        '
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 1.181205!
        Me.Line44.LineWeight = 2.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 4.206393!
        Me.Line44.Width = 5.905509!
        Me.Line44.X1 = 1.181205!
        Me.Line44.X2 = 7.086714!
        Me.Line44.Y1 = 4.206393!
        Me.Line44.Y2 = 4.206393!
        '
        'Line45
        '
        Me.Line45.Height = 0.0!
        Me.Line45.Left = 1.181205!
        Me.Line45.LineWeight = 2.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 4.600092!
        Me.Line45.Width = 5.905509!
        Me.Line45.X1 = 1.181205!
        Me.Line45.X2 = 7.086714!
        Me.Line45.Y1 = 4.600092!
        Me.Line45.Y2 = 4.600092!
        '
        'Line46
        '
        Me.Line46.Height = 1.181099!
        Me.Line46.Left = 1.181205!
        Me.Line46.LineWeight = 2.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 3.418993!
        Me.Line46.Width = 0.0!
        Me.Line46.X1 = 1.181205!
        Me.Line46.X2 = 1.181205!
        Me.Line46.Y1 = 3.418993!
        Me.Line46.Y2 = 4.600092!
        '
        'Line47
        '
        Me.Line47.Height = 1.181099!
        Me.Line47.Left = 2.362308!
        Me.Line47.LineWeight = 2.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 3.418993!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 2.362308!
        Me.Line47.X2 = 2.362308!
        Me.Line47.Y1 = 3.418993!
        Me.Line47.Y2 = 4.600092!
        '
        'Line48
        '
        Me.Line48.Height = 1.181099!
        Me.Line48.Left = 7.086719!
        Me.Line48.LineWeight = 2.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 3.418993!
        Me.Line48.Width = 0.0!
        Me.Line48.X1 = 7.086719!
        Me.Line48.X2 = 7.086719!
        Me.Line48.Y1 = 3.418993!
        Me.Line48.Y2 = 4.600092!
        '
        'Line49
        '
        Me.Line49.Height = 0.1968501!
        Me.Line49.Left = 4.921362!
        Me.Line49.LineWeight = 2.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 3.418993!
        Me.Line49.Width = 0.0!
        Me.Line49.X1 = 4.921362!
        Me.Line49.X2 = 4.921362!
        Me.Line49.Y1 = 3.418993!
        Me.Line49.Y2 = 3.615843!
        '
        'Line50
        '
        Me.Line50.Height = 0.196851!
        Me.Line50.Left = 5.905614!
        Me.Line50.LineWeight = 2.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 3.418993!
        Me.Line50.Width = 0.0!
        Me.Line50.X1 = 5.905614!
        Me.Line50.X2 = 5.905614!
        Me.Line50.Y1 = 3.418993!
        Me.Line50.Y2 = 3.615844!
        '
        'Line51
        '
        Me.Line51.Height = 0.0!
        Me.Line51.Left = 0.3937008!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 4.173229!
        Me.Line51.Width = 0.07874018!
        Me.Line51.X1 = 0.3937008!
        Me.Line51.X2 = 0.472441!
        Me.Line51.Y1 = 4.173229!
        Me.Line51.Y2 = 4.173229!
        '
        'Line52
        '
        Me.Line52.Height = 0.0!
        Me.Line52.Left = 7.795275!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 4.173229!
        Me.Line52.Width = 0.0787406!
        Me.Line52.X1 = 7.795275!
        Me.Line52.X2 = 7.874016!
        Me.Line52.Y1 = 4.173229!
        Me.Line52.Y2 = 4.173229!
        '
        'lblSama
        '
        Me.lblSama.Height = 0.1968504!
        Me.lblSama.HyperLink = Nothing
        Me.lblSama.Left = 2.968504!
        Me.lblSama.Name = "lblSama"
        Me.lblSama.Style = "text-align: center; vertical-align: middle"
        Me.lblSama.Text = " 様"
        Me.lblSama.Top = 1.181102!
        Me.lblSama.Width = 0.3086614!
        '
        'lblMsg
        '
        Me.lblMsg.DataField = "PRINT_MSG"
        Me.lblMsg.Height = 0.8728353!
        Me.lblMsg.HyperLink = Nothing
        Me.lblMsg.Left = 1.181102!
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Style = "font-size: 13pt; text-align: left; text-justify: auto; vertical-align: top; whi" & _
            "te-space: nowrap; ddo-char-set: 1; ddo-wrap-mode: nowrap"
        Me.lblMsg.Text = "2015年度　メッセージ表示欄"
        Me.lblMsg.Top = 9.203544!
        Me.lblMsg.Width = 5.905512!
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.3937008!
        Me.lblTitle.HyperLink = Nothing
        Me.lblTitle.Left = 0.3938036!
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Style = "font-size: 18pt; text-align: center; vertical-align: middle; ddo-char-set: 1"
        Me.lblTitle.Text = "川崎市子どものための教育・保育給付費等のお知らせ"
        Me.lblTitle.Top = 2.434741!
        Me.lblTitle.Width = 7.480315!
        '
        'SectionReport1
        '
        Me.MasterReport = False
        ArOleDBDataSource1.ConnectionString = ""
        ArOleDBDataSource1.SQL = "Select * from"
        Me.DataSource = ArOleDBDataSource1
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.0!
        Me.PageSettings.Margins.Right = 0.0!
        Me.PageSettings.Margins.Top = 0.3937008!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 8.271654!
        Me.Sections.Add(Me.Detail)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; colo" & _
            "r: Black; vertical-align: top; font-family: ""ＭＳ 明朝""; font-size: 10pt" & _
            "; ddo-char-set: 186", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; font-family: ""MS UI Gothic""" & _
            "; ddo-char-set: 128", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold; font-style: inherit; font-fami" & _
            "ly: ""MS UI Gothic""; ddo-char-set: 128", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ddo-char-set: 128", "Heading3", "Normal"))
        CType(Me.lblKyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderJyusyo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispJyusyo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGGMMDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderYubin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderJyusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderShisetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHeaderShisetsuOsaName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOsirase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNinteiBango, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispNinteiBango, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNinteiKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispNinteiKbn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblJidoName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispJidoName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSeinengappi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispSeinengappi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHogosyaName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispHogosyaName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblJyusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDispJyusyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl4TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl4KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl4RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl4Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl5TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl5KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl5RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl5Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl6TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl6KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl6RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl6Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl7TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl7KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl7RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl7Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl8TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl8KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl8RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl8Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl9TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl9KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl9RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl9Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl10TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl10KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl10RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl10Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl11TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl11KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl11RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl11Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl12TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl12KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl12RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl12Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl1TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl1KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl1RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl1Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl2TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl2KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl2RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl2Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl3TaisyoNengetsu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl3KouteiKakaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl3RiyousyaHutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl3Kyuhugaku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
