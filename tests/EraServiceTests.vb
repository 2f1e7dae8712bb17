Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports GARTENIX.Valnemex.Common

''' <summary>
''' 元号の取得元: CMSetting.txt の Webサービス(代替サーバ)。
''' 元号一覧はプロセス(AppDomain)の間保持されるため、各ケースは新しい AppDomain で変換する。
''' </summary>
Public Class EraServiceTests
    Implements IDisposable

    ''' <summary>
    ''' The test domains read their era source from this file in the test output folder. Dispose
    ''' deletes it so a file left by one test cannot change another test's conversion.
    ''' </summary>
    Private ReadOnly _setting As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CMSetting.txt")

    ''' <summary>
    ''' 新しい AppDomain で和暦変換を行う
    ''' </summary>
    Public Class Converter
        Inherits MarshalByRefObject
        ''' <summary>
        ''' Exceptions are turned into "TypeName:Message" text instead of being thrown. The caller
        ''' in the other domain can then assert on the error with StartsWith or Contains.
        ''' </summary>
        Public Function Kanji(ByVal value As Date) As String
            Try
                Return DateMethod.DateTimeToWarekiKanji(value)
            Catch ex As Exception
                Return ex.GetType().Name & ":" & ex.Message
            End Try
        End Function
    End Class

    Private Shared Function KanjiInNewDomain(ByVal value As Date) As String
        ' The new domain is given the current setup information, so it loads the same assemblies
        ' and App.config from the same base directory. Any era list cached by a previous
        ' conversion is not reused.
        Dim domain As AppDomain = AppDomain.CreateDomain("era", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' Converter derives from MarshalByRefObject, so this returns a proxy and Kanji runs
            ' inside the new domain.
            Dim c As Converter = CType(domain.CreateInstanceAndUnwrap(GetType(Converter).Assembly.FullName, GetType(Converter).FullName), Converter)
            Return c.Kanji(value)
        Finally
            ' The domain is unloaded even when the conversion fails, so each call starts from an
            ' empty era cache.
            AppDomain.Unload(domain)
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(_setting)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the OS choose a free loopback port. The listener is stopped right away so
        ' the server process can bind that port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub Webサービスの元号一覧で変換し設定がなければApp_configで変換する()
        Dim eras As String = Path.GetTempFileName()
        ' The eras are listed out of date order, and the server sorts them newest first.
        ' 2024-04-01 falls in 試験, which starts 2024/01/01, so it is year 01. 2023-12-01 falls in
        ' 令和, which starts 2019/05/01, so it is year 05. 1988-01-01 is before 平成, the earliest
        ' listed era, so conversion fails.
        File.WriteAllLines(eras, {"1989/01/08,4,平成,H", "2024/01/01,6,試験,X", "2019/05/01,5,令和,R"})
        Dim port As Integer = FreePort()
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WSSettingServer.exe"), port, eras)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Waiting for the "listening" line keeps the first conversion from running before the
            ' server accepts requests.
            Assert.StartsWith("listening", server.StandardOutput.ReadLine())
            File.WriteAllText(_setting, "http://127.0.0.1:" & port & "/" & vbCrLf)
            Assert.Equal("試験01年04月01日", KanjiInNewDomain(#2024-04-01#))
            Assert.Equal("令和05年12月01日", KanjiInNewDomain(#2023-12-01#))
            Assert.StartsWith("ArgumentOutOfRangeException", KanjiInNewDomain(#1988-01-01#))
        Finally
            server.Kill()
        End Try
        ' With no setting file, conversion falls back to the App.config eras, where 2024-04-01 is
        ' 令和06, not 試験.
        File.Delete(_setting)
        Assert.Equal("令和06年04月01日", KanjiInNewDomain(#2024-04-01#))
    End Sub

    <Fact>
    Public Sub CMSettingが空なら例外になる()
        ' A file holding only whitespace counts as empty, and conversion throws with a message
        ' that contains "の中身が空".
        File.WriteAllText(_setting, "  " & vbCrLf)
        Assert.Contains("の中身が空", KanjiInNewDomain(#2024-04-01#))
    End Sub
End Class
