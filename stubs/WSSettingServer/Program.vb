' 代替: 元号Webサービス WSSetting.asmx (SOAP 1.1, http://tempuri.org/GetInfo) のサーバ。
' 起動時に渡された元号ファイルを読み、新しい元号から順に GetInfo の結果として返す。元号は持たない。
' 使い方: mono WSSettingServer.exe ポート番号 元号ファイル
' 元号ファイルは1行1元号で「初日(yyyy/MM/dd),元号コード,元号名,英字」。
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

''' <summary>
''' The SOAP envelope is built once before listening, so every matching request gets the same bytes
''' whatever its body holds. Any other path, or a SOAPAction header without GetInfo, gets an empty
''' 404.
''' </summary>
Module Program
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("使い方: WSSettingServer ポート番号 元号ファイル")
            Return 2
        End If

        Dim eras As New List(Of String())
        For Each line As String In File.ReadAllLines(args(1), Encoding.UTF8)
            If line.Trim() <> "" Then eras.Add(line.Trim().Split(","c))
        Next
        eras.Sort(Function(a, b) Date.Parse(b(0)).CompareTo(Date.Parse(a(0))))

        Dim response As New XElement(Tempuri + "GetInfoResult")
        For Each era As String() In eras
            response.Add(New XElement(Tempuri + "JapaneseEraInfo",
                                      New XElement(Tempuri + "StartDate", Date.Parse(era(0)).ToString("yyyy-MM-ddTHH:mm:ss")),
                                      New XElement(Tempuri + "EraCode", era(1)),
                                      New XElement(Tempuri + "Name", era(2)),
                                      New XElement(Tempuri + "EnglishName", era(3))))
        Next
        Dim body As Byte() = Encoding.UTF8.GetBytes(New XDocument(
            New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap),
                         New XElement(Soap + "Body", New XElement(Tempuri + "GetInfoResponse", response)))).ToString())

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("listening on " & args(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Using input As New StreamReader(context.Request.InputStream)
                input.ReadToEnd()
            End Using
            If context.Request.Url.AbsolutePath.EndsWith("WSSetting.asmx", StringComparison.OrdinalIgnoreCase) AndAlso
               ("" & context.Request.Headers("SOAPAction")).Contains("GetInfo") Then
                context.Response.ContentType = "text/xml; charset=utf-8"
                context.Response.OutputStream.Write(body, 0, body.Length)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.Close()
        Loop
    End Function
End Module
