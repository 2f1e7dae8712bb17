Imports System.IO
Imports System.Reflection

''' <summary>
''' ＣＳＶ出力とＦＤチェック(Ａドライブは作業フォルダの a: フォルダ)
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' This is the current month's CSV name. The output writes it, and the FD check looks for it
    ''' under the a: folder. When the file is missing, the FD check quotes this name in its message.
    ''' </summary>
    Private Const FileName As String = "0110113719-2-0603.CSV"

    ''' <summary>
    ''' The function opens a fresh test DB with settings set 1 and creates a folder literally named
    ''' "a:" inside it. It makes that folder's parent the current directory, so relative "a:" paths
    ''' resolve into it. It returns the full path where the CSV is expected.
    ''' </summary>
    Private Function PrepareDrive() As String
        Dim dir As String = TestDb.OpenNew()
        TestDb.SetSettings(1)
        Directory.CreateDirectory(Path.Combine(dir, "a:"))
        Environment.CurrentDirectory = dir
        Return Path.Combine(dir, "a:", FileName)
    End Function

    <Fact>
    Public Sub ＣＳＶ出力は請求月のデータを書きＦＤチェックを通る()
        Dim csv As String = PrepareDrive()
        Using c As New DialogCatcher
            TestDb.EnterThreeClaims()
            Dim f As New Frm_Csv
            f.Show()
            f.Cmd_Output.PerformClick()
            Dim lines() As String = File.ReadAllLines(csv)
            Assert.Equal(4, lines.Length)
            Assert.Equal("1,50603,0110113719,2,3,テスト医院", lines(0))
            Assert.Equal("2,0110113719,1,50603,1,2,123456789,山田花子,4150101,1,06123456,2,3,5,1000,3000,50603,,", lines(1))
            Assert.Equal("2,0110113719,1,50603,2,2,222222222,佐藤次郎,4200515,1,06123456,2,3,5,1000,3000,50603,,", lines(3))

            ' The list is cleared so that Last() below can only be a message from the FD check.
            c.Messages.Clear()
            CallMenu(New Frm_Menu, "losubFdChk")
            Assert.Equal("ＦＤデータにエラーはありませんでした。", c.Messages.Last())

            '請求データのない月はファイルを作らない
            File.Delete(csv)
            ' Moving the request month to June 2024, which has no claims, makes the output stop
            ' with a message. Since the CSV was deleted just before, the empty folder shows no new
            ' file was written.
            Dim rs As DAO.Recordset = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rs.Edit()
            rs.Fields("request").Value = #2024-06-01#
            rs.Update()
            f.Cmd_Output.PerformClick()
            Assert.Equal("該当データがありません。", c.Messages.Last())
            Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(csv)))
        End Using
    End Sub

    <Fact>
    Public Sub ＦＤチェックは誤りをログに書きファイルがなければ名前を示す()
        Dim csv As String = PrepareDrive()
        ' Each line after the header carries one fault. The first claim has institution number
        ' 0110113710, whose check digit should be 9. The second has ratio 4. The third has
        ' self-pay 9000 for 1000 points at ratio 3. The fourth, an inpatient claim, has 25000
        ' points at ratio 2, which gives 50000 and exceeds Short's 32767. The fifth has self-pay
        ' "abc", and the sixth has month "x0603". The header also has only five fields.
        File.WriteAllLines(csv, {
            "1,50603,0110113719,2,3",
            "2,0110113710,1,50603,1,2,123456789,山田花子,4150101,1,06123456,2,3,5,1000,3000,50603,,",
            "2,0110113719,1,50603,1,2,123456789,山田花子,4150101,1,06123456,2,4,5,1000,3000,50603,,",
            "2,0110113719,1,50603,2,2,222222222,佐藤次郎,4200515,1,06123456,2,3,5,1000,9000,50603,,",
            "2,0110113719,1,50603,3,2,333333333,鈴木一郎,4300101,1,06123456,1,2,20,25000,50000,50603,,",
            "2,0110113719,1,50603,4,2,444444444,高橋三郎,4300101,1,06123456,2,3,5,1000,abc,50603,,",
            "2,0110113719,1,50603,5,2,555555555,田中四郎,4300101,1,06123456,2,3,5,1000,3000,x0603,,"})
        Dim menu As New Frm_Menu
        Using c As New DialogCatcher
            CallMenu(menu, "losubFdChk")
            Assert.Equal("ＦＤデータにエラーがあります。" & vbCr & "内容を確認して下さい。", c.Messages.Last())
            ' The error log path is only kept in a private field, so it is read by reflection. It
            ' uses backslashes, so they are swapped for the platform separator before reading.
            Dim log As String = CStr(GetType(Frm_Menu).GetField("loErrLogPass", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(menu))
            Assert.EndsWith("\" & FileName & "_Error.txt", log)
            Dim lines() As String = File.ReadAllLines(log.Replace("\"c, Path.DirectorySeparatorChar))
            Assert.Equal("ひとり親家庭等医療　ＦＤデータ確認リスト", lines(0))
            Assert.StartsWith("ファイル名", lines(2))
            '範囲内の自己負担額の行(点数×割合が Short を超える入院分)は何も書かない
            Assert.Equal(6, lines.Length - 3)
            Assert.StartsWith(FileName & " /エラー/ヘッダーの項目数が不足です", lines(3))
            Assert.StartsWith(FileName & " /ﾜｰﾆﾝｸﾞ/★★★医療機関番号の番号不正", lines(4))
            Assert.StartsWith(FileName & " /エラー/割合値不正", lines(5))
            Assert.StartsWith(FileName & " /ﾜｰﾆﾝｸﾞ/自己負担支払額確認", lines(6))
            Assert.StartsWith(FileName & " /エラー/自己負担支払額が数値ではない", lines(7))
            Assert.StartsWith(FileName & " /エラー/実診療年月の年月不正", lines(8))

            '件数が数値でないヘッダーで止まっても、ＣＳＶは閉じて次のチェックができる
            File.WriteAllLines(csv, {"1,50603,0110113719,2,x,テスト医院"})
            ' CallMenu runs the menu method by reflection, so the failure from the non-numeric
            ' count arrives wrapped in TargetInvocationException.
            Assert.Throws(Of TargetInvocationException)(Sub() CallMenu(menu, "losubFdChk"))
            File.WriteAllLines(csv, {"1,50603,0110113719,2,0,テスト医院"})
            ' A header with count 0 and no data lines passes the check.
            CallMenu(menu, "losubFdChk")
            Assert.Equal("ＦＤデータにエラーはありませんでした。", c.Messages.Last())

            File.Delete(csv)
            ' With the CSV gone, the check reports the expected file name instead of writing a
            ' log.
            CallMenu(menu, "losubFdChk")
            Assert.Equal("ＣＳＶファイルが登録されていないか、名称が正しくありません。" & vbCr & "当月のＣＳＶファイル名 = [ " & FileName & " ]", c.Messages.Last())
        End Using
    End Sub
End Class
