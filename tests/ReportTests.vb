Imports GARTENIX.Valnemex.PC.HitoSyoukan.HitoSyoukan
Imports GrapeCity.ActiveReports.Document

''' <summary>
''' 一覧表(メニューの一覧表からプレビューまで)
''' </summary>
Public Class ReportTests

    Private Function Texts(ByVal doc As SectionDocument, ByVal name As String) As List(Of String)
        ' The function collects every text element with the given name from all pages in page
        ' order. Detail fields give one entry per printed row, and page-level fields give one per
        ' page.
        Return doc.Pages.SelectMany(Function(p) p.Texts).Where(Function(t) t.Name = name).Select(Function(t) t.Text).ToList()
    End Function

    <Fact>
    Public Sub 一覧表は請求月のデータを1件1行で並べ総件数を出す()
        TestDb.OpenNew()
        TestDb.SetSettings(1)
        Using c As New DialogCatcher
            TestDb.EnterThreeClaims()
            CallMenu(New Frm_Menu, "losubPrint")
            ' DialogCatcher records each previewed document, and Single checks that exactly one
            ' preview was opened.
            Dim doc As SectionDocument = CType(c.Documents.Single(), SectionDocument)
            Assert.Equal({"R06年04月"}, Texts(doc, "lbl請求月"))
            Assert.Equal({"1"}, Texts(doc, "fldPage"))
            Assert.Equal({"合計点数"}, Texts(doc, "lbl点数金額"))
            Assert.Equal({"1", "2", "3"}, Texts(doc, "fldNO"))
            Assert.Equal({"山田花子", "山田花子", "佐藤次郎"}, Texts(doc, "fld氏名"))
            ' A birthday stored as 4150101 prints with the letter era and dots, as H15.01.01.
            Assert.Equal({"H15.01.01", "H15.01.01", "H20.05.15"}, Texts(doc, "fld生年月日"))
            Assert.Equal({"市町村01", "市町村01", "市町村02"}, Texts(doc, "fld市町村"))
            ' These are the first row's values. The self-pay 3000 is 1000 points times 10 times
            ' 0.3, printed with a yen sign and a separator.
            Assert.Equal({"外来", "3割", "1,000", "\3,000", "R06.03", "内科"},
                         {Texts(doc, "fld入外")(0), Texts(doc, "fld割合")(0), Texts(doc, "fld合計点数")(0), Texts(doc, "fld自己負担額")(0), Texts(doc, "fld実診療年月")(0), Texts(doc, "fld診療科")(0)})
            Assert.Equal({"3"}, Texts(doc, "fld総件数"))

            '請求データのない月
            Dim rs As DAO.Recordset = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("request").Value = #2024-06-01#
            rs.Update()
            ' For a month with no claims, a message appears and no new preview opens, so the
            ' document count stays at one.
            CallMenu(New Frm_Menu, "losubPrint")
            Assert.Equal("該当データがありません。", c.Messages.Last())
            Assert.Single(c.Documents)
        End Using
    End Sub
End Class
