Imports System.Reflection

''' <summary>
''' メニュー、請求月、初期設定、入力の各画面
''' </summary>
Public Class ScreenTests

    <Fact>
    Public Sub 起動すると令和を追加し未設定を警告してVerを表示し終了で切断する()
        TestDb.OpenNew()
        Using c As New DialogCatcher
            Dim menu As New Frm_Menu
            menu.Show()
            Assert.Equal({"請求月更新機能にて、請求月を設定してください。" & vbCr, "設定機能にて、項目を設定してください。" & vbCr}, c.Messages)
            Assert.Equal("Ver.3.0", menu.lbl_Ver.Text)
            Assert.Equal(New Object() {"令和"}, Query("SELECT name AS v FROM T_元号 WHERE code = 5"))
            Assert.Equal(New Object() {"令和"}, Query("SELECT name AS v FROM T_元号_生年月日 WHERE code = 5"))
            menu.Cmd_End.PerformClick()
            Assert.Null(gbSess)
        End Using
    End Sub

    <Fact>
    Public Sub 請求月は5桁の和暦で月初めを書き込み空や不正は断る()
        TestDb.OpenNew()
        Using c As New DialogCatcher
            Dim f As New Frm_Demand
            f.Show()
            Assert.Equal("", f.lbl_Request.Text)
            f.txt_Request.Text = ""
            f.Cmd_Update.PerformClick()
            f.txt_Request.Text = "50613"
            f.Cmd_Update.PerformClick()
            ' The empty entry and month 13 each give one message. Nothing is written, and the form
            ' stays open.
            Assert.Equal(2, c.Messages.Count)
            Assert.Equal(New Object() {DBNull.Value}, Query("SELECT request AS v FROM T_設定"))
            Assert.True(f.Visible)

            f.txt_Request.Text = "50604"
            f.Cmd_Update.PerformClick()
            Assert.False(f.Visible)
            ' "50604" is stored as the first of that month, and the form closes.
            Assert.Equal(New Object() {#2024-04-01#}, Query("SELECT request AS v FROM T_設定"))
            f = New Frm_Demand
            f.Show()
            ' A new form reads the stored month back and shows it in kanji.
            Assert.Equal("令和06年04月", f.lbl_Request.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 初期設定は区分ごとの必須項目がなければ断りあれば書き込む()
        TestDb.OpenNew()
        Using c As New DialogCatcher
            Dim f As New Frm_Est
            f.Show()
            f.txt_Type.Text = "1"
            f.txt_Tencd.Text = "1"
            f.txt_No.Text = "0113719"
            f.txt_Name.Text = "テスト医院"
            f.txt_Insurance.Text = "1"
            f.Cmd_Update.PerformClick()             '県コードなし
            f.txt_Type.Text = "2"
            f.Cmd_Update.PerformClick()             '枝番なし
            ' Both refusals show the same message, and the type column stays NULL, so nothing was
            ' saved.
            Assert.Equal({"設定機能にて、項目を設定してください。" & vbCr, "設定機能にて、項目を設定してください。" & vbCr}, c.Messages)
            Assert.Equal(New Object() {DBNull.Value}, Query("SELECT type AS v FROM T_設定"))

            f.txt_Type.Text = "1"
            f.txt_Kencd.Text = "01"
            f.Cmd_Update.PerformClick()
            Assert.False(f.Visible)
            ' Values are stored as text, so the prefecture code keeps its leading zero, as in
            ' "01".
            Assert.Equal(New Object() {"1,01,1,0113719,テスト医院,1"}, Query("SELECT type || ',' || kencd || ',' || tencd || ',' || no || ',' || name || ',' || insurance AS v FROM T_設定"))

            Dim d As New Frm_Demand
            d.Show()
            d.txt_Request.Text = "50604"
            d.Cmd_Update.PerformClick()
            ' Setting the request month leaves the menu with nothing to warn about. The list is
            ' cleared so the next assertion sees only messages from the menu.
            c.Messages.Clear()

            '設定後はメニューの警告がなく、入力画面が開く
            Dim menu As New Frm_Menu
            menu.Show()
            menu.Cmd_Entry.PerformClick()
            Assert.Empty(c.Messages)
            ' Dialogs records the names of the forms that were opened.
            Assert.Equal({"Frm_Entry"}, c.Dialogs)

            '区分1で点数表コードがなければ入力画面を開かない
            Dim rs As DAO.Recordset = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("tencd").Value = DBNull.Value
            rs.Update()
            ' With type 1 and no tencd, the entry button only warns, and Dialogs still holds the
            ' one earlier Frm_Entry.
            menu.Cmd_Entry.PerformClick()
            Assert.Equal({"設定機能にて、項目を設定してください。" & vbCr}, c.Messages)
            Assert.Equal({"Frm_Entry"}, c.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub 入力は請求データを登録し受給者は一度だけ基本データに入る()
        TestDb.OpenNew()
        TestDb.SetSettings(1)
        Using c As New DialogCatcher
            Dim f As New Frm_Entry
            f.Show()
            Assert.Equal("請求月　令和06年04月", f.lbl_Request.Text)
            ' An empty recipient number and a birthday with month 13 (4151301) are each refused,
            ' and no row is written.
            EnterClaim(f, 0, "", "山田花子", "4150101")
            EnterClaim(f, 0, "123456789", "山田花子", "4151301")
            Assert.Equal("受給者番号を入力してください。", c.Messages(0))
            Assert.StartsWith("生年月日を正しく入力してください。", c.Messages(1))
            Assert.Equal(New Object() {0L}, Query("SELECT count(*) AS v FROM T_データ"))

            EnterClaim(f, 0, "123456789", "山田花子", "4150101")
            EnterClaim(f, 1, "222222222", "佐藤次郎", "4200515")
            ' A repeat recipient keeps code 1 and gets branch number 2. T_基本 gets no second row,
            ' and no new message appears.
            EnterClaim(f, 0, "123456789", "山田花子", "4150101")
            Assert.Equal(2, c.Messages.Count)
            Assert.Equal(New Object() {"1-123456789-1", "2-222222222-1", "1-123456789-2"}, Query("SELECT code || '-' || recipient || '-' || eda AS v FROM T_データ ORDER BY rowid"))
            ' Every row takes the settings' request month, and the diagnosis month is stored as
            ' the first of March 2024.
            Assert.Equal(New Object() {#2024-04-01#}, Query("SELECT DISTINCT request AS v FROM T_データ"))
            Assert.Equal(New Object() {#2024-03-01#}, Query("SELECT DISTINCT diagnosis AS v FROM T_データ"))
            Assert.Equal(New Object() {"1-山田花子", "2-佐藤次郎"}, Query("SELECT code || '-' || name AS v FROM T_基本 ORDER BY code"))
            ' 4150101 becomes 2003-01-01 and 4200515 becomes 2008-05-15, since 平成20 is 2008.
            Assert.Equal(New Object() {#2003-01-01#, #2008-05-15#}, Query("SELECT birthday AS v FROM T_基本 ORDER BY code"))
        End Using
    End Sub

    <Fact>
    Public Sub 市町村の合併は49件から一度だけ行う()
        TestDb.OpenNew()
        Dim menu As New Frm_Menu
        ' The second pass repeats the same checks: 52 rows, the same names for codes 6, 50, 51 and
        ' 52, and Ver 3.0. This shows the merge is not applied again.
        For i As Integer = 1 To 2
            CallMenu(menu, "GappeiAdd")
            Assert.Equal(New Object() {52L}, Query("SELECT count(*) AS v FROM T_市町村"))
            Assert.Equal(New Object() {"伊佐市", "屋久島町", "南九州市", "姶良市"}, Query("SELECT name AS v FROM T_市町村 WHERE code IN (6, 50, 51, 52) ORDER BY code"))
            Assert.Equal(New Object() {3.0}, Query("SELECT Ver AS v FROM T_設定"))
        Next
    End Sub
End Class
