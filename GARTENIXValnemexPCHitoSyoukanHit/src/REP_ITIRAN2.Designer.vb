Partial Class REP_ITIRAN2
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lbl点数金額 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private fldPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private lbl年月 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private lbl印刷日 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lbl請求月 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private fld実診療年月 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld診療科 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld自己負担額 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld保険番号 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld生年月日 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld割合 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld合計点数 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld入外 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld受給NO As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld氏名 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fldNO As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld市町村 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld保険 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line34 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private fld公費1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private fld公費2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private lineDBottom As GrapeCity.ActiveReports.SectionReportModel.Line
    Private fld総件数 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(REP_ITIRAN2))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ReportHeader = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lbl点数金額 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.fldPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lbl年月 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lbl印刷日 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lbl請求月 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.fld実診療年月 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld診療科 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld自己負担額 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld保険番号 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld生年月日 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld割合 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld合計点数 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld入外 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld受給NO = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld氏名 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fldNO = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld市町村 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld保険 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.fld公費1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.fld公費2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lineDBottom = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.fld総件数 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl点数金額, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fldPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl年月, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl印刷日, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbl請求月, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld実診療年月, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld診療科, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld自己負担額, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld保険番号, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld生年月日, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld割合, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld合計点数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld入外, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld受給NO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld氏名, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fldNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld市町村, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld保険, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld公費1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld公費2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fld総件数, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.fld実診療年月, Me.fld診療科, Me.fld自己負担額, Me.fld保険番号, Me.fld生年月日, Me.fld割合, Me.fld合計点数, Me.fld入外, Me.fld受給NO, Me.fld氏名, Me.fldNO, Me.fld市町村, Me.fld保険, Me.Line18, Me.Line37, Me.Line22, Me.Line27, Me.Line30, Me.Line24, Me.Line19, Me.Line20, Me.Line25, Me.Line34, Me.Line35, Me.Line36, Me.Line39, Me.Line41, Me.fld公費1, Me.fld公費2, Me.lineDBottom})
        Me.Detail.Height = 0.375!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'ReportHeader
        '
        Me.ReportHeader.Height = 0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.fld総件数, Me.Label58, Me.Label59})
        Me.ReportFooter.Height = 0.375!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageHeader
        '
        Me.PageHeader.CanGrow = False
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label51, Me.lbl点数金額, Me.fldPage, Me.Label57, Me.Label49, Me.Label24, Me.Label47, Me.Label46, Me.Label16, Me.Label10, Me.Label11, Me.Label21, Me.Line3, Me.Line12, Me.Line8, Me.Line10, Me.Line13, Me.Line2, Me.Label45, Me.Line6, Me.Line11, Me.Line15, Me.Line16, Me.Line17, Me.lbl年月, Me.Label61, Me.Line43, Me.lbl印刷日, Me.lbl請求月, Me.Line5, Me.Line38, Me.Line40, Me.Label62, Me.Line42})
        Me.PageHeader.Height = 0.8319445!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.CanGrow = False
        Me.PageFooter.Height = 0!
        Me.PageFooter.Name = "PageFooter"
        '
        'Label51
        '
        Me.Label51.Height = 0.3125!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 8.177083!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label51.Text = "   自己負担   支払額"
        Me.Label51.Top = 0.4791667!
        Me.Label51.Width = 1.020833!
        '
        'lbl点数金額
        '
        Me.lbl点数金額.Height = 0.3125!
        Me.lbl点数金額.HyperLink = Nothing
        Me.lbl点数金額.Left = 7.208333!
        Me.lbl点数金額.Name = "lbl点数金額"
        Me.lbl点数金額.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.lbl点数金額.Text = "□□□□"
        Me.lbl点数金額.Top = 0.4791667!
        Me.lbl点数金額.Width = 0.96875!
        '
        'fldPage
        '
        Me.fldPage.Height = 0.1875!
        Me.fldPage.Left = 10.67708!
        Me.fldPage.Name = "fldPage"
        Me.fldPage.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: middle; white-space: nowrap"
        Me.fldPage.Text = "999"
        Me.fldPage.Top = 0.2083333!
        Me.fldPage.Width = 0.3125!
        '
        'Label57
        '
        Me.Label57.Height = 0.1875!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 10.3125!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; vertical-align: middle; whit" &
    "e-space: nowrap"
        Me.Label57.Text = "PAGE"
        Me.Label57.Top = 0.2083333!
        Me.Label57.Width = 0.375!
        '
        'Label49
        '
        Me.Label49.Height = 0.3125!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 6.739583!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label49.Text = "割合"
        Me.Label49.Top = 0.4791667!
        Me.Label49.Width = 0.46875!
        '
        'Label24
        '
        Me.Label24.Height = 0.3125!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 5.682292!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label24.Text = "保険番号"
        Me.Label24.Top = 0.4791667!
        Me.Label24.Width = 0.6041667!
        '
        'Label47
        '
        Me.Label47.Height = 0.3125!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 6.270833!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom; white-space: nowrap"
        Me.Label47.Text = "入外"
        Me.Label47.Top = 0.4791667!
        Me.Label47.Width = 0.46875!
        '
        'Label46
        '
        Me.Label46.Height = 0.3541667!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 4.59375!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 9pt; text-align: center; vertical" &
    "-align: bottom"
        Me.Label46.Text = "ひとり親資格証受給受付"
        Me.Label46.Top = 0.4375!
        Me.Label46.Width = 0.78125!
        '
        'Label16
        '
        Me.Label16.Height = 0.3125!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 0!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label16.Text = "No"
        Me.Label16.Top = 0.4791667!
        Me.Label16.Width = 0.3333333!
        '
        'Label10
        '
        Me.Label10.Height = 0.3125!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 5.369792!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom; white-space: nowrap"
        Me.Label10.Text = "保険"
        Me.Label10.Top = 0.4791667!
        Me.Label10.Width = 0.3125!
        '
        'Label11
        '
        Me.Label11.Height = 0.3125!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 2.458333!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label11.Text = "生年月日"
        Me.Label11.Top = 0.4791667!
        Me.Label11.Width = 0.7083333!
        '
        'Label21
        '
        Me.Label21.Height = 0.3125!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 3.166667!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label21.Text = "市町村"
        Me.Label21.Top = 0.4791667!
        Me.Label21.Width = 1.423611!
        '
        'Line3
        '
        Me.Line3.Height = 0.3784722!
        Me.Line3.Left = 11.11458!
        Me.Line3.LineWeight = 3.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.4479167!
        Me.Line3.Width = 0!
        Me.Line3.X1 = 11.11458!
        Me.Line3.X2 = 11.11458!
        Me.Line3.Y1 = 0.4479167!
        Me.Line3.Y2 = 0.8263889!
        '
        'Line12
        '
        Me.Line12.Height = 0.375!
        Me.Line12.Left = 5.666667!
        Me.Line12.LineWeight = 2.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.4479167!
        Me.Line12.Width = 0!
        Me.Line12.X1 = 5.666667!
        Me.Line12.X2 = 5.666667!
        Me.Line12.Y1 = 0.4479167!
        Me.Line12.Y2 = 0.8229167!
        '
        'Line8
        '
        Me.Line8.Height = 0.375!
        Me.Line8.Left = 3.166667!
        Me.Line8.LineWeight = 2.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.4479167!
        Me.Line8.Width = 0!
        Me.Line8.X1 = 3.166667!
        Me.Line8.X2 = 3.166667!
        Me.Line8.Y1 = 0.4479167!
        Me.Line8.Y2 = 0.8229167!
        '
        'Line10
        '
        Me.Line10.Height = 0.375!
        Me.Line10.Left = 4.59375!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.4479167!
        Me.Line10.Width = 0!
        Me.Line10.X1 = 4.59375!
        Me.Line10.X2 = 4.59375!
        Me.Line10.Y1 = 0.4479167!
        Me.Line10.Y2 = 0.8229167!
        '
        'Line13
        '
        Me.Line13.Height = 0.375!
        Me.Line13.Left = 6.270833!
        Me.Line13.LineWeight = 2.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.4479167!
        Me.Line13.Width = 0!
        Me.Line13.X1 = 6.270833!
        Me.Line13.X2 = 6.270833!
        Me.Line13.Y1 = 0.4479167!
        Me.Line13.Y2 = 0.8229167!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 3.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.4375!
        Me.Line2.Width = 11.11458!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 11.11458!
        Me.Line2.Y1 = 0.4375!
        Me.Line2.Y2 = 0.4375!
        '
        'Label45
        '
        Me.Label45.Height = 0.3125!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0.3333333!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label45.Text = "氏  名"
        Me.Label45.Top = 0.4791667!
        Me.Label45.Width = 2.125!
        '
        'Line6
        '
        Me.Line6.Height = 0.375!
        Me.Line6.Left = 2.458333!
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.4479167!
        Me.Line6.Width = 0!
        Me.Line6.X1 = 2.458333!
        Me.Line6.X2 = 2.458333!
        Me.Line6.Y1 = 0.4479167!
        Me.Line6.Y2 = 0.8229167!
        '
        'Line11
        '
        Me.Line11.Height = 0.375!
        Me.Line11.Left = 5.354167!
        Me.Line11.LineWeight = 2.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.4479167!
        Me.Line11.Width = 0!
        Me.Line11.X1 = 5.354167!
        Me.Line11.X2 = 5.354167!
        Me.Line11.Y1 = 0.4479167!
        Me.Line11.Y2 = 0.8229167!
        '
        'Line15
        '
        Me.Line15.Height = 0.375!
        Me.Line15.Left = 6.739583!
        Me.Line15.LineWeight = 2.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.4479167!
        Me.Line15.Width = 0!
        Me.Line15.X1 = 6.739583!
        Me.Line15.X2 = 6.739583!
        Me.Line15.Y1 = 0.4479167!
        Me.Line15.Y2 = 0.8229167!
        '
        'Line16
        '
        Me.Line16.Height = 0.375!
        Me.Line16.Left = 7.208333!
        Me.Line16.LineWeight = 2.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.4479167!
        Me.Line16.Width = 0!
        Me.Line16.X1 = 7.208333!
        Me.Line16.X2 = 7.208333!
        Me.Line16.Y1 = 0.4479167!
        Me.Line16.Y2 = 0.8229167!
        '
        'Line17
        '
        Me.Line17.Height = 0.375!
        Me.Line17.Left = 8.1875!
        Me.Line17.LineWeight = 2.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.4375!
        Me.Line17.Width = 0!
        Me.Line17.X1 = 8.1875!
        Me.Line17.X2 = 8.1875!
        Me.Line17.Y1 = 0.4375!
        Me.Line17.Y2 = 0.8125!
        '
        'lbl年月
        '
        Me.lbl年月.Height = 0.3125!
        Me.lbl年月.HyperLink = Nothing
        Me.lbl年月.Left = 9.213542!
        Me.lbl年月.Name = "lbl年月"
        Me.lbl年月.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.lbl年月.Text = "□□"
        Me.lbl年月.Top = 0.4791667!
        Me.lbl年月.Width = 0.4791667!
        '
        'Label61
        '
        Me.Label61.Height = 0.3125!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 9.677083!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label61.Text = "診療科"
        Me.Label61.Top = 0.4791666!
        Me.Label61.Width = 1.423611!
        '
        'Line43
        '
        Me.Line43.Height = 0.3784722!
        Me.Line43.Left = 0.01041667!
        Me.Line43.LineWeight = 3.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.4479167!
        Me.Line43.Width = 0!
        Me.Line43.X1 = 0.01041667!
        Me.Line43.X2 = 0.01041667!
        Me.Line43.Y1 = 0.4479167!
        Me.Line43.Y2 = 0.8263889!
        '
        'lbl印刷日
        '
        Me.lbl印刷日.Height = 0.1875!
        Me.lbl印刷日.HyperLink = Nothing
        Me.lbl印刷日.Left = 8.90625!
        Me.lbl印刷日.Name = "lbl印刷日"
        Me.lbl印刷日.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; vertical-align: middle; whi" &
    "te-space: nowrap"
        Me.lbl印刷日.Text = "□□99年99月99日"
        Me.lbl印刷日.Top = 0.2083333!
        Me.lbl印刷日.Width = 1.158333!
        '
        'lbl請求月
        '
        Me.lbl請求月.Height = 0.4104167!
        Me.lbl請求月.HyperLink = Nothing
        Me.lbl請求月.Left = 0.5625!
        Me.lbl請求月.Name = "lbl請求月"
        Me.lbl請求月.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 24pt; text-align: left; vertical-" &
    "align: bottom"
        Me.lbl請求月.Text = "□□99年99月　"
        Me.lbl請求月.Top = 0!
        Me.lbl請求月.Width = 2.5!
        '
        'Line5
        '
        Me.Line5.Height = 0.375!
        Me.Line5.Left = 0.3333333!
        Me.Line5.LineWeight = 2.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.4479167!
        Me.Line5.Width = 0!
        Me.Line5.X1 = 0.3333333!
        Me.Line5.X2 = 0.3333333!
        Me.Line5.Y1 = 0.4479167!
        Me.Line5.Y2 = 0.8229167!
        '
        'Line38
        '
        Me.Line38.Height = 0.375!
        Me.Line38.Left = 9.197917!
        Me.Line38.LineWeight = 2.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0.4479167!
        Me.Line38.Width = 0!
        Me.Line38.X1 = 9.197917!
        Me.Line38.X2 = 9.197917!
        Me.Line38.Y1 = 0.4479167!
        Me.Line38.Y2 = 0.8229167!
        '
        'Line40
        '
        Me.Line40.Height = 0.375!
        Me.Line40.Left = 9.677083!
        Me.Line40.LineWeight = 2.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.4479167!
        Me.Line40.Width = 0!
        Me.Line40.X1 = 9.677083!
        Me.Line40.X2 = 9.677083!
        Me.Line40.Y1 = 0.4479167!
        Me.Line40.Y2 = 0.8229167!
        '
        'Label62
        '
        Me.Label62.Height = 0.2395833!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 9.739583!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertica" &
    "l-align: bottom"
        Me.Label62.Text = "公費1　　　公費2"
        Me.Label62.Top = 0.421875!
        Me.Label62.Width = 1.239583!
        '
        'Line42
        '
        Me.Line42.Height = 0!
        Me.Line42.Left = 0!
        Me.Line42.LineWeight = 3.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0.8125!
        Me.Line42.Width = 11.11458!
        Me.Line42.X1 = 0!
        Me.Line42.X2 = 11.11458!
        Me.Line42.Y1 = 0.8125!
        Me.Line42.Y2 = 0.8125!
        '
        'fld実診療年月
        '
        Me.fld実診療年月.Height = 0.3125!
        Me.fld実診療年月.Left = 9.213542!
        Me.fld実診療年月.Name = "fld実診療年月"
        Me.fld実診療年月.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld実診療年月.Text = "HXX.XX"
        Me.fld実診療年月.Top = 0.02083333!
        Me.fld実診療年月.Width = 0.4791667!
        '
        'fld診療科
        '
        Me.fld診療科.CanGrow = False
        Me.fld診療科.Height = 0.1875!
        Me.fld診療科.Left = 9.692708!
        Me.fld診療科.Name = "fld診療科"
        Me.fld診療科.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom"
        Me.fld診療科.Text = "□□□□■"
        Me.fld診療科.Top = 0.1458333!
        Me.fld診療科.Width = 1.427083!
        '
        'fld自己負担額
        '
        Me.fld自己負担額.Height = 0.3125!
        Me.fld自己負担額.Left = 8.177083!
        Me.fld自己負担額.Name = "fld自己負担額"
        Me.fld自己負担額.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld自己負担額.Text = "\9,999,999,999"
        Me.fld自己負担額.Top = 0.02083333!
        Me.fld自己負担額.Width = 1.020833!
        '
        'fld保険番号
        '
        Me.fld保険番号.Height = 0.3125!
        Me.fld保険番号.Left = 5.666667!
        Me.fld保険番号.Name = "fld保険番号"
        Me.fld保険番号.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld保険番号.Text = "99999999"
        Me.fld保険番号.Top = 0.02083333!
        Me.fld保険番号.Width = 0.6041667!
        '
        'fld生年月日
        '
        Me.fld生年月日.Height = 0.3125!
        Me.fld生年月日.Left = 2.473958!
        Me.fld生年月日.Name = "fld生年月日"
        Me.fld生年月日.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld生年月日.Text = "HXX.XX.XX"
        Me.fld生年月日.Top = 0.02083333!
        Me.fld生年月日.Width = 0.71875!
        '
        'fld割合
        '
        Me.fld割合.Height = 0.3125!
        Me.fld割合.Left = 6.755208!
        Me.fld割合.Name = "fld割合"
        Me.fld割合.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld割合.Text = "□□□"
        Me.fld割合.Top = 0.02083333!
        Me.fld割合.Width = 0.46875!
        '
        'fld合計点数
        '
        Me.fld合計点数.Height = 0.3125!
        Me.fld合計点数.Left = 7.208333!
        Me.fld合計点数.Name = "fld合計点数"
        Me.fld合計点数.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld合計点数.Text = "9,999,999,999"
        Me.fld合計点数.Top = 0.02083333!
        Me.fld合計点数.Width = 0.96875!
        '
        'fld入外
        '
        Me.fld入外.Height = 0.3125!
        Me.fld入外.Left = 6.286458!
        Me.fld入外.Name = "fld入外"
        Me.fld入外.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld入外.Text = "□□□"
        Me.fld入外.Top = 0.02083333!
        Me.fld入外.Width = 0.46875!
        '
        'fld受給NO
        '
        Me.fld受給NO.Height = 0.3125!
        Me.fld受給NO.Left = 4.59375!
        Me.fld受給NO.Name = "fld受給NO"
        Me.fld受給NO.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld受給NO.Text = "999999999"
        Me.fld受給NO.Top = 0.02083333!
        Me.fld受給NO.Width = 0.7604167!
        '
        'fld氏名
        '
        Me.fld氏名.Height = 0.3125!
        Me.fld氏名.Left = 0.3333333!
        Me.fld氏名.Name = "fld氏名"
        Me.fld氏名.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld氏名.Text = "□□□□■□□□□■□□□□■"
        Me.fld氏名.Top = 0.02083333!
        Me.fld氏名.Width = 2.125!
        '
        'fldNO
        '
        Me.fldNO.Height = 0.3125!
        Me.fldNO.Left = 0!
        Me.fldNO.Name = "fldNO"
        Me.fldNO.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fldNO.Text = "9999"
        Me.fldNO.Top = 0.02083333!
        Me.fldNO.Width = 0.3333333!
        '
        'fld市町村
        '
        Me.fld市町村.Height = 0.3125!
        Me.fld市町村.Left = 3.182292!
        Me.fld市町村.Name = "fld市町村"
        Me.fld市町村.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld市町村.Text = "□□□□■□□□□■"
        Me.fld市町村.Top = 0.02083333!
        Me.fld市町村.Width = 1.423611!
        '
        'fld保険
        '
        Me.fld保険.Height = 0.3125!
        Me.fld保険.Left = 5.369792!
        Me.fld保険.Name = "fld保険"
        Me.fld保険.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: left; vertic" &
    "al-align: bottom; white-space: nowrap"
        Me.fld保険.Text = "□□"
        Me.fld保険.Top = 0.02083333!
        Me.fld保険.Width = 0.3125!
        '
        'Line18
        '
        Me.Line18.Height = 0.3576389!
        Me.Line18.Left = 0.01041667!
        Me.Line18.LineWeight = 3.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0!
        Me.Line18.Width = 0!
        Me.Line18.X1 = 0.01041667!
        Me.Line18.X2 = 0.01041667!
        Me.Line18.Y1 = 0!
        Me.Line18.Y2 = 0.3576389!
        '
        'Line37
        '
        Me.Line37.Height = 0.3576389!
        Me.Line37.Left = 11.11458!
        Me.Line37.LineWeight = 3.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0!
        Me.Line37.Width = 0!
        Me.Line37.X1 = 11.11458!
        Me.Line37.X2 = 11.11458!
        Me.Line37.Y1 = 0!
        Me.Line37.Y2 = 0.3576389!
        '
        'Line22
        '
        Me.Line22.Height = 0.3541667!
        Me.Line22.Left = 3.166667!
        Me.Line22.LineWeight = 2.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0!
        Me.Line22.Width = 0!
        Me.Line22.X1 = 3.166667!
        Me.Line22.X2 = 3.166667!
        Me.Line22.Y1 = 0!
        Me.Line22.Y2 = 0.3541667!
        '
        'Line27
        '
        Me.Line27.Height = 0.3541667!
        Me.Line27.Left = 5.666667!
        Me.Line27.LineWeight = 2.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0!
        Me.Line27.Width = 0!
        Me.Line27.X1 = 5.666667!
        Me.Line27.X2 = 5.666667!
        Me.Line27.Y1 = 0!
        Me.Line27.Y2 = 0.3541667!
        '
        'Line30
        '
        Me.Line30.Height = 0.3541667!
        Me.Line30.Left = 6.270833!
        Me.Line30.LineWeight = 2.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0!
        Me.Line30.Width = 0!
        Me.Line30.X1 = 6.270833!
        Me.Line30.X2 = 6.270833!
        Me.Line30.Y1 = 0!
        Me.Line30.Y2 = 0.3541667!
        '
        'Line24
        '
        Me.Line24.Height = 0.3541667!
        Me.Line24.Left = 4.59375!
        Me.Line24.LineWeight = 2.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 0!
        Me.Line24.Width = 0!
        Me.Line24.X1 = 4.59375!
        Me.Line24.X2 = 4.59375!
        Me.Line24.Y1 = 0!
        Me.Line24.Y2 = 0.3541667!
        '
        'Line19
        '
        Me.Line19.Height = 0.3541667!
        Me.Line19.Left = 0.3333333!
        Me.Line19.LineWeight = 2.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0!
        Me.Line19.Width = 0!
        Me.Line19.X1 = 0.3333333!
        Me.Line19.X2 = 0.3333333!
        Me.Line19.Y1 = 0!
        Me.Line19.Y2 = 0.3541667!
        '
        'Line20
        '
        Me.Line20.Height = 0.3541667!
        Me.Line20.Left = 2.458333!
        Me.Line20.LineWeight = 2.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0!
        Me.Line20.Width = 0!
        Me.Line20.X1 = 2.458333!
        Me.Line20.X2 = 2.458333!
        Me.Line20.Y1 = 0!
        Me.Line20.Y2 = 0.3541667!
        '
        'Line25
        '
        Me.Line25.Height = 0.3541667!
        Me.Line25.Left = 5.354167!
        Me.Line25.LineWeight = 2.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0!
        Me.Line25.Width = 0!
        Me.Line25.X1 = 5.354167!
        Me.Line25.X2 = 5.354167!
        Me.Line25.Y1 = 0!
        Me.Line25.Y2 = 0.3541667!
        '
        'Line34
        '
        Me.Line34.Height = 0.3541667!
        Me.Line34.Left = 6.739583!
        Me.Line34.LineWeight = 2.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0!
        Me.Line34.Width = 0!
        Me.Line34.X1 = 6.739583!
        Me.Line34.X2 = 6.739583!
        Me.Line34.Y1 = 0!
        Me.Line34.Y2 = 0.3541667!
        '
        'Line35
        '
        Me.Line35.Height = 0.3541667!
        Me.Line35.Left = 7.208333!
        Me.Line35.LineWeight = 2.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0!
        Me.Line35.Width = 0!
        Me.Line35.X1 = 7.208333!
        Me.Line35.X2 = 7.208333!
        Me.Line35.Y1 = 0!
        Me.Line35.Y2 = 0.3541667!
        '
        'Line36
        '
        Me.Line36.Height = 0.3541667!
        Me.Line36.Left = 8.177083!
        Me.Line36.LineWeight = 2.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0!
        Me.Line36.Width = 0!
        Me.Line36.X1 = 8.177083!
        Me.Line36.X2 = 8.177083!
        Me.Line36.Y1 = 0!
        Me.Line36.Y2 = 0.3541667!
        '
        'Line39
        '
        Me.Line39.Height = 0.3541667!
        Me.Line39.Left = 9.197917!
        Me.Line39.LineWeight = 2.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0!
        Me.Line39.Width = 0!
        Me.Line39.X1 = 9.197917!
        Me.Line39.X2 = 9.197917!
        Me.Line39.Y1 = 0!
        Me.Line39.Y2 = 0.3541667!
        '
        'Line41
        '
        Me.Line41.Height = 0.3541667!
        Me.Line41.Left = 9.677083!
        Me.Line41.LineWeight = 2.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0!
        Me.Line41.Width = 0!
        Me.Line41.X1 = 9.677083!
        Me.Line41.X2 = 9.677083!
        Me.Line41.Y1 = 0!
        Me.Line41.Y2 = 0.3541667!
        '
        'fld公費1
        '
        Me.fld公費1.CanGrow = False
        Me.fld公費1.Height = 0.1666667!
        Me.fld公費1.Left = 9.677083!
        Me.fld公費1.Name = "fld公費1"
        Me.fld公費1.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertic" &
    "al-align: bottom"
        Me.fld公費1.Text = "□□□□■"
        Me.fld公費1.Top = 0!
        Me.fld公費1.Width = 0.6770833!
        '
        'fld公費2
        '
        Me.fld公費2.CanGrow = False
        Me.fld公費2.Height = 0.1666667!
        Me.fld公費2.Left = 10.375!
        Me.fld公費2.Name = "fld公費2"
        Me.fld公費2.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: center; vertic" &
    "al-align: bottom"
        Me.fld公費2.Text = "□□□□■"
        Me.fld公費2.Top = 0!
        Me.fld公費2.Width = 0.6770833!
        '
        'lineDBottom
        '
        Me.lineDBottom.Height = 0!
        Me.lineDBottom.Left = 0.01041667!
        Me.lineDBottom.LineWeight = 3.0!
        Me.lineDBottom.Name = "lineDBottom"
        Me.lineDBottom.Top = 0.3576389!
        Me.lineDBottom.Width = 11.11458!
        Me.lineDBottom.X1 = 0.01041667!
        Me.lineDBottom.X2 = 11.125!
        Me.lineDBottom.Y1 = 0.3576389!
        Me.lineDBottom.Y2 = 0.3576389!
        '
        'fld総件数
        '
        Me.fld総件数.Height = 0.1875!
        Me.fld総件数.Left = 10.42708!
        Me.fld総件数.Name = "fld総件数"
        Me.fld総件数.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; text-align: right; vertic" &
    "al-align: middle; white-space: nowrap"
        Me.fld総件数.Text = "9999"
        Me.fld総件数.Top = 0.0625!
        Me.fld総件数.Width = 0.3125!
        '
        'Label58
        '
        Me.Label58.Height = 0.1875!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 9.875!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; vertical-align: middle; whi" &
    "te-space: nowrap"
        Me.Label58.Text = "総件数"
        Me.Label58.Top = 0.0625!
        Me.Label58.Width = 0.4729167!
        '
        'Label59
        '
        Me.Label59.Height = 0.1875!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 10.71875!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "color: rgb(0,0,0); font-family: ＭＳ 明朝; font-size: 10pt; vertical-align: middle; whi" &
    "te-space: nowrap"
        Me.Label59.Text = "件"
        Me.Label59.Top = 0.0625!
        Me.Label59.Width = 0.1791667!
        '
        'REP_ITIRAN2
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Left = 0.3!
        Me.PageSettings.Margins.Right = 0.2!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 11.125!
        Me.Sections.Add(Me.ReportHeader)
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.Sections.Add(Me.ReportFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: inherit; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-variant: inherit; font-weight: bold; font-size: 14pt; font-size-adjust: inherit; fo" &
            "nt-stretch: inherit; font-family: MS UI Gothic; font-style: inherit", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: inherit; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl点数金額, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fldPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl年月, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl印刷日, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbl請求月, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld実診療年月, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld診療科, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld自己負担額, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld保険番号, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld生年月日, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld割合, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld合計点数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld入外, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld受給NO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld氏名, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fldNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld市町村, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld保険, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld公費1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld公費2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fld総件数, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
