' An ActiveReports section report that prints a landscape A4 list with one detail row per record
' returned by the query in gbSQL. ReportStart opens the recordset, FetchData fills and numbers one
' row per call and advances the cursor, and ReportEnd closes it. The page header shows the month
' from gbRequest and today's date, and the report footer prints the row count. A type value read
' from T_設定 picks the amount column's label and currency sign.
Imports GARTENIX.Valnemex.Common.DateMethod

Public Class REP_ITIRAN2

    Private loSQL As String
    Private loRS As DAO.Recordset
    ''' <summary>
    ''' Running row count. It starts at zero, gives each row its number and ends as the footer
    ''' total.
    ''' </summary>
    Private loGyoNo As Long

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' レポートスタート...いわゆるロードイベント
    ''' </summary>
    ''' <remarks>レポートを出力するオブジェクト
    '''          GrapeCity ActiveReports 9.0 SectionReport (ActiveReport)
    ''' </remarks>
    Private Sub REP_ITIRAN_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        loSQL = gbSQL

        '用紙設定
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

        ' The snapshot stays open across every FetchData call and is closed in ReportEnd.
        loRS = gbSess.OpenRecordset(loSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)


    End Sub

    ''' <summary>
    ''' 各行の編集
    ''' </summary>
    Private Sub REP_ITIRAN_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

        ' Returning without clearing eArgs.EOF ends the report. Otherwise the engine prints this
        ' row and calls again.
        If loRS.EOF Then Exit Sub
        eArgs.EOF = False

        '金額印字
        Dim wSQL As String = ""
        Dim wRS As DAO.Recordset
        Dim llType As Integer

        ' This is re-read for every row and only the first setting row is used. llType stays 0
        ' when the table is empty or the value is null or blank, which selects the amount wording.
        wSQL &= "SELECT type FROM T_設定 " & vbCr
        wRS = gbSess.OpenRecordset(wSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If Not wRS.EOF Then
            If Not IsDBNull(wRS.Fields("type").Value) AndAlso Trim(wRS.Fields("type").Value) <> "" Then
                llType = Trim(wRS.Fields("type").Value)
            End If
        End If
        wRS.Close()
        wRS = Nothing

        If llType = 1 Then
            lbl点数金額.Text = "合計点数"
            lbl年月.Text = "実診療 年月"
        Else
            lbl点数金額.Text = "請求金額"
            lbl年月.Text = " 施術 年月"

        End If

        ' For example, the third fetch numbers its row 3.
        loGyoNo = loGyoNo + 1
        fldNO.Text = loGyoNo
        fld氏名.Text = "" & loRS.Fields("氏名").Value
        fld生年月日.Text = CStr(DateMethod.DateTimeToWarekiAlphabet(loRS.Fields("生年月日").Value)).Replace("/", ".")
        fld市町村.Text = "" & loRS.Fields("市町村").Value
        fld受給NO.Text = "" & loRS.Fields("受給NO").Value
        fld保険.Text = "" & loRS.Fields("保険").Value
        fld保険番号.Text = "" & loRS.Fields("保険番号").Value
        fld入外.Text = "" & loRS.Fields("入外").Value
        fld割合.Text = "" & loRS.Fields("割合").Value
        If llType = 1 Then
            fld合計点数.Text = "" & Format(loRS.Fields("合計点数").Value, "#,###,###,###")
        Else
            ' Type 1 prints points with no yen sign, and every other type prefixes one.
            fld合計点数.Text = "\" & Format(loRS.Fields("合計点数").Value, "#,###,###,###")
        End If

        fld自己負担額.Text = "\" & Format(loRS.Fields("自己負担額").Value, "#,###,###,###")
        fld実診療年月.Text = CStr(DateMethod.DateTimeToWarekiAlphabet(loRS.Fields("実診療年月").Value, DateMethod.WarekiAlphabetType.ggyyMM)).Replace("/", ".")
        fld診療科.Text = "" & loRS.Fields("診療科").Value
        fld公費1.Text = "" & loRS.Fields("公費1").Value
        fld公費2.Text = "" & loRS.Fields("公費2").Value

        ' Without this move the same record would be fetched endlessly.
        loRS.MoveNext()

    End Sub

    ''' <summary>
    ''' レポートエンド...いわゆるアンロードイベント
    ''' </summary>
    Private Sub REP_ITIRAN_ReportEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportEnd
        loRS.Close()
        loRS = Nothing
    End Sub

    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.Format
        ' Joins the first character of the alphabet era form with the kanji form after its first
        ' two characters.
        Dim wGengo As String = DateMethod.DateTimeToWarekiAlphabet(gbRequest, DateMethod.WarekiAlphabetType.ggyyMM).Substring(0, 1)
        lbl請求月.Text = wGengo & DateMethod.DateTimeToWarekiKanji(gbRequest, DateMethod.WarekiKanjiType.ggyyMM).Substring(2)

        Dim wDate As Date = Now()
        wGengo = DateMethod.DateTimeToWarekiAlphabet(wDate, DateMethod.WarekiAlphabetType.ggyyMM).Substring(0, 1)
        lbl印刷日.Text = wGengo & DateMethod.DateTimeToWarekiKanji(wDate, DateMethod.WarekiKanjiType.ggyyMMdd).Substring(2)

        fldPage.Text = PageNumber

    End Sub


    Private Sub ReportFooter_Format(sender As Object, e As EventArgs) Handles ReportFooter.Format

        ' The footer formats after the last fetch, so loGyoNo holds the total row count.
        fld総件数.Text = loGyoNo
    End Sub

    Private Sub ReportHeader_Format(sender As Object, e As EventArgs) Handles ReportHeader.Format

    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format

    End Sub


    Private Sub PageFooter_Format(sender As Object, e As EventArgs) Handles PageFooter.Format

    End Sub


End Class
