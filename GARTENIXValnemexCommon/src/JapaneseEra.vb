' Provides Japanese era lookups (name, English name, code, era year and the reverse conversion to
' a Western year) over one shared list of eras, which LoadEraData fills on the first public call.
' The list comes from a web service whose base URL is read from CMSetting.txt. When that file is
' missing, or the download fails with a WebException, the list comes from the GrapeCityEra
' configuration section instead. Date lookups take the first era whose start is on or before the
' date, so the list must be ordered newest first. GetEraData sorts it that way, while the web path
' keeps the order the service returns.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class JapaneseEra
    ''' <summary>
    ''' Shared by all callers and filled once by LoadEraData; GetEraInfos returns this same
    ''' instance.
    ''' </summary>
    Private Shared _EraList As List(Of JapaneseEraInfo)

    Private Shared Sub LoadEraData()
        If _EraList IsNot Nothing Then
            Return
        End If

        '該当ディレクトリにcmsetting.txtがあるかチェック
        Dim IsExistFileValue As Boolean
        Try
            _EraList = GetEraDataFromWeb()
            IsExistFileValue = True
        Catch ex As FileNotFoundException
            ' A missing CMSetting.txt shows up as a FileNotFoundException whose message carries
            ' the path, so only that file triggers the configuration fallback; any other missing
            ' file is wrapped and rethrown. An empty CMSetting.txt throws a plain Exception, which
            ' is not caught here and so gets no fallback.
            If ex.Message.Contains("CMSetting.txt") Then
                IsExistFileValue = False
            Else
                Throw New Exception("想定外のFileNotFoundException", ex)
            End If
        Catch ex As WebException
            ' Any download or web service failure also falls back to the configuration section.
            IsExistFileValue = False
        End Try

        If Not IsExistFileValue Then
            _EraList = GetEraData()
        End If
    End Sub

    ''' <summary>
    '''   CMSetting.txtに記載されたWebサービスから元号情報を取得する。
    ''' </summary>
    Private Shared Function GetEraDataFromWeb() As List(Of JapaneseEraInfo)
        Dim clientDirectoryPath As String = ""
        Dim targetFile As String = ""
        ' CMSetting.txt is looked up in one of three places: beside the ClickOnce update location
        ' when network deployed, in the current web request's directory under ASP.NET, or in the
        ' application's own directory otherwise.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            targetFile = "./CMSetting.txt?"
            Dim ad As System.Deployment.Application.ApplicationDeployment = _
                System.Deployment.Application.ApplicationDeployment.CurrentDeployment
            Dim uriPath As New System.Uri(ad.UpdateLocation, targetFile)
            Dim wc As New System.Net.WebClient()
            wc.Encoding = Encoding.UTF8
            clientDirectoryPath = wc.DownloadString(uriPath)
            ' リモートのCMSetting.txtの書式が古い人はショートカットがあるのでURLが壊れることがある
            clientDirectoryPath = Microsoft.VisualBasic.Mid(clientDirectoryPath, clientDirectoryPath.IndexOf("http") + 1)
        ElseIf Web.HttpContext.Current IsNot Nothing Then
            targetFile = Web.HttpContext.Current.Server.MapPath("./") & "\CMSetting.txt"
            clientDirectoryPath = My.Computer.FileSystem.ReadAllText(targetFile)
        Else
            targetFile = My.Application.Info.DirectoryPath & "\CMSetting.txt"
            clientDirectoryPath = My.Computer.FileSystem.ReadAllText(targetFile)
        End If

        ' Whitespace such as a trailing newline would otherwise end up inside the service URL.
        clientDirectoryPath = clientDirectoryPath?.Trim()
        If String.IsNullOrEmpty(clientDirectoryPath) Then
            Throw New Exception(String.Format("targetFile={0}の中身が空", targetFile))
        End If

        ' This also changes the base URL for every other GetWS caller; the Using disposes the
        ' proxy once the era array has been copied.
        GetWS.SetWebServiceURL(clientDirectoryPath)
        Using ws As WSSetting.WSSetting = GetWS.GetWSECMenu()
            Dim result As New List(Of JapaneseEraInfo)
            Dim info() As WSSetting.JapaneseEraInfo
            info = ws.GetInfo()
            For Each data As WSSetting.JapaneseEraInfo In info
                Dim era As New JapaneseEraInfo(data.StartDate, data.EraCode, data.Name, data.EnglishName)
                result.Add(era)
            Next
            Return result
        End Using
    End Function

    ''' <summary>
    '''  リストセットされているAppSettings(元号)を辞書に移し、新しい日付→古い日付の順に並び替えた配列を返す
    ''' </summary>
    ''' <returns>新しい日付→古い日付の順に並び替えた配列</returns>
    Private Shared Function GetEraData() As List(Of JapaneseEraInfo)
        Try
            Dim eraList As New List(Of JapaneseEraInfo)
            ' The section is read as a NameValueCollection; if it is absent, Count throws and the
            ' Catch below wraps the error.
            Dim GrapeCityEraAppSettings As Specialized.NameValueCollection = System.Configuration.ConfigurationManager.GetSection("GrapeCityEra")
            For i As Integer = 0 To GrapeCityEraAppSettings.Count - 1
                Dim key As String = GrapeCityEraAppSettings.GetKey(i)
                ' Each key is a start date with spaces in place of slashes, and each value is
                ' "name_x_y_code,EnglishName". For example, key "2000 01 02" with value
                ' "A_b_c_7,Ay" gives start 2000-01-02, name "A", code 7 and English name "Ay". A
                ' value with fewer than two comma parts or fewer than four underscore parts fails
                ' on indexing.
                Dim values As String() = Split(GrapeCityEraAppSettings(key), ",")
                Dim eraInfo As String = values(0)
                Dim eraEnglishName As String = values(1)
                Dim eraInfoAry As String() = Split(eraInfo, "_")
                Dim startDate As DateTime = DateTime.ParseExact(key.Replace(" ", "/"), "yyyy/MM/dd", Nothing)
                Dim eraCode As Integer = CInt(eraInfoAry(3))
                Dim name As String = eraInfoAry(0)
                Dim englishName As String = eraEnglishName
                Dim era As New JapaneseEraInfo(startDate, eraCode, name, englishName)
                eraList.Add(era)
            Next

            ' The SortedDictionary orders eras by start date ascending. Two eras with the same
            ' start date make Add throw, and the Catch rethrows it with the cause.
            Dim sorted As New SortedDictionary(Of DateTime, JapaneseEraInfo)
            For Each era As JapaneseEraInfo In eraList
                sorted.Add(era.StartDate, era)
            Next

            ' Copies the ascending values and reverses them so the newest era comes first, as
            ' GetEraInfo requires. An empty section gives a zero-length array and an empty list,
            ' which makes every date lookup throw.
            Dim eras(sorted.Count - 1) As JapaneseEraInfo
            sorted.Values.CopyTo(eras, 0)
            Array.Reverse(eras)

            Dim result As New List(Of JapaneseEraInfo)
            For Each era As JapaneseEraInfo In eras
                result.Add(era)
            Next
            Return result
        Catch ex As Exception
            ' Parse and indexing errors from the section also come out as this exception, with the
            ' original as its inner exception.
            Throw New Exception("元号の設定(GrapeCityEra)が読めません", ex)
        End Try
    End Function

    ''' <summary>
    '''  元号コードから元号名の取得
    ''' </summary>
    ''' <param name="eraCode">元号コード</param>
    ''' <returns>元号名を返します。</returns>
    Public Shared Function GetNameFromEraCode(ByVal eraCode As String) As String
        LoadEraData()

        ' Null, DBNull and blank codes give Nothing; otherwise the code must equal
        ' EraCode.ToString() exactly, so "07" does not find code 7.
        If IsNull(eraCode) Then
            Return Nothing
        End If
        Dim era As JapaneseEraInfo = GetEraInfoFromCode(eraCode)
        If era Is Nothing Then
            Return Nothing
        End If
        Return era.Name
    End Function

    ''' <summary>
    '''  和暦元号の英文字への変換
    ''' </summary>
    ''' <param name="eraCode">元号コード</param>
    ''' <returns>元号英文字を返します。</returns>
    Public Shared Function GetEnglishNameFromEraCode(ByVal eraCode As String) As String
        LoadEraData()

        If IsNull(eraCode) Then
            Return Nothing
        End If
        Dim era As JapaneseEraInfo = GetEraInfoFromCode(eraCode)
        If era Is Nothing Then
            Return Nothing
        End If
        Return era.EnglishName
    End Function

    ''' <summary>
    '''  西暦から和暦元号名の取得
    ''' </summary>
    ''' <param name="theDate">対象日</param>
    ''' <returns>元号名を返します。</returns>
    Public Shared Function GetName(ByVal theDate As Date) As String
        LoadEraData()

        ' GetEraInfo throws ArgumentOutOfRangeException for a date before every era start instead
        ' of returning Nothing.
        Dim era As JapaneseEraInfo = GetEraInfo(theDate)
        If era Is Nothing Then
            Return Nothing
        End If
        Return era.Name
    End Function

    ''' <summary>
    '''  和暦元号の英文字への変換
    ''' </summary>
    ''' <param name="theDate">対象日</param>
    ''' <returns>元号英文字を返します。</returns>
    Public Shared Function GetEnglishName(ByVal theDate As Date) As String
        LoadEraData()

        Dim era As JapaneseEraInfo = GetEraInfo(theDate)
        If era Is Nothing Then
            Return Nothing
        End If
        Return era.EnglishName
    End Function

    ''' <summary>
    '''  西暦から和暦元号コードの取得
    ''' </summary>
    ''' <param name="theDate">対象日</param>
    ''' <returns>元号コードを返します。</returns>
    Public Shared Function GetEraCode(ByVal theDate As Date) As Integer
        LoadEraData()

        Dim era As JapaneseEraInfo = GetEraInfo(theDate)
        If era Is Nothing Then
            Return Nothing
        End If
        Return era.EraCode
    End Function

    ''' <summary>
    '''  西暦から和暦元号年の取得
    ''' </summary>
    ''' <param name="theDate">対象日</param>
    ''' <returns>元号年を返します。</returns>
    Public Shared Function GetEraYear(ByVal theDate As Date) As Integer
        LoadEraData()

        Dim era As JapaneseEraInfo = GetEraInfo(theDate)
        If era Is Nothing Then
            Return theDate.Year
        Else
            ' Era years count calendar years with the start year as year 1. For an era starting
            ' 2019-05-01, the date 2019-12-31 gives 1 and 2020-01-01 gives 2020 - 2019 + 1 = 2.
            Return theDate.Year - era.StartDate.Year + 1
        End If
    End Function

    ''' <summary>
    '''  和暦元号コードに対応した西暦年の取得
    ''' </summary>
    ''' <param name="eraCode">元号コード</param>
    ''' <param name="eraYear">元号年</param>
    Public Shared Function GetYearFromEraCodeAndEraYear(ByVal eraCode As String, ByVal eraYear As Integer) As Integer
        LoadEraData()

        Dim era As JapaneseEraInfo = GetEraInfoFromCode(eraCode)
        If era Is Nothing Then
            Throw New System.ArgumentOutOfRangeException()
        End If

        ' Inverse of GetEraYear: era year 2 in an era starting in 2019 gives 2 + 2019 - 1 = 2020;
        ' zero or negative era years go through the same arithmetic.
        Return eraYear + era.StartDate.Year - 1
    End Function

    ''' <summary>
    '''  和暦元号の元号略称に対応した西暦年の取得
    ''' </summary>
    ''' <param name="name">元号略称</param>
    ''' <param name="eraYear">元号年</param>
    Public Shared Function GetYearFromNameAndEraYear(ByVal name As String, ByVal eraYear As Integer) As Integer
        LoadEraData()

        Dim era As JapaneseEraInfo = GetEraInfoFromName(name)
        If era Is Nothing Then
            Throw New System.ArgumentOutOfRangeException()
        End If

        Return eraYear + era.StartDate.Year - 1
    End Function

    ''' <summary>
    '''  和暦元号名からコードの取得
    ''' </summary>
    ''' <param name="englishName">元号英文字</param>
    Public Shared Function GetEraCodeFromEnglishName(ByVal englishName As String) As Integer
        LoadEraData()
        If englishName Is Nothing Then
            ' 0 is returned both for Nothing and for a name with no match.
            Return 0
        End If

        Dim era As JapaneseEraInfo = JapaneseEra.GetEraInfoFromEnglishName(englishName)
        If era Is Nothing Then
            Return 0
        End If

        Return era.EraCode
    End Function

    Public Shared Function GetEraCodeFromName(ByVal name As String) As Integer
        LoadEraData()
        If name Is Nothing Then
            Return 0
        End If

        Dim era As JapaneseEraInfo = JapaneseEra.GetEraInfoFromName(name)
        If era Is Nothing Then
            Return 0
        End If

        Return era.EraCode
    End Function

    ''' <summary>
    ''' The cached list itself is returned, so a caller's changes affect every later lookup.
    ''' </summary>
    Public Shared Function GetEraInfos() As List(Of JapaneseEraInfo)
        LoadEraData()
        Return _EraList
    End Function

    ''' <summary>
    '''   指定した日付を含む元号情報を返す。
    ''' </summary>
    ''' <param name="theDate">対象日</param>
    ''' <returns>元号情報</returns>
    ''' <remarks>指定した日付を含む元号情報を返す。</remarks>
    Private Shared Function GetEraInfo(ByVal theDate As Date) As JapaneseEraInfo
        ' Relies on newest-first order, so the first era starting on or before the date is the one
        ' containing it. With eras from 2019-05-01 and 1989-01-08, the date 2000-03-01 skips the
        ' first and returns the second. Comparing .Date ignores the time of day.
        For Each era As JapaneseEraInfo In _EraList
            If era.StartDate.Date <= theDate.Date Then
                Return era
            End If
        Next
        Throw New System.ArgumentOutOfRangeException("指定された時刻はこのカレンダーではサポートされていません。")
    End Function

    ''' <summary>
    '''  和暦元号コードから和暦元号情報オブジェクトの取得
    ''' </summary>
    ''' <param name="code">元号コード</param>
    Private Shared Function GetEraInfoFromCode(ByVal code As String) As JapaneseEraInfo
        For Each era As JapaneseEraInfo In _EraList
            If era.EraCode.ToString = code Then
                Return era
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    '''  和暦元号名から和暦元号情報オブジェクトの取得
    ''' </summary>
    ''' <param name="englishName">元号英文字</param>
    ''' <returns>該当する和暦元号情報オブジェクト</returns>
    Private Shared Function GetEraInfoFromEnglishName(ByVal englishName As String) As JapaneseEraInfo
        For Each era As JapaneseEraInfo In _EraList
            ' Case is ignored through ToUpper, and VB string equality treats Nothing as an empty
            ' string, so an era without an English name matches an empty search string.
            If era.EnglishName?.ToUpper = englishName?.ToUpper Then
                Return era
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    '''  和暦元号名から和暦元号情報オブジェクトの取得
    ''' </summary>
    ''' <param name="name">元号略称</param>
    ''' <returns>該当する和暦元号情報オブジェクト</returns>
    Private Shared Function GetEraInfoFromName(ByVal name As String) As JapaneseEraInfo
        For Each era As JapaneseEraInfo In _EraList
            If era.Name?.ToUpper = name?.ToUpper Then
                Return era
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' NULL判定関数
    ''' </summary>
    ''' <param name="Value">判定値</param>
    ''' <returns>判定結果</returns>
    ''' <remarks>判定</remarks>
    Private Shared Function IsNull(ByVal Value As Object) As Boolean
        Dim strTemp As String = Nothing
        ' Nothing, DBNull and any value whose text is empty or only whitespace count as null; a
        ' number such as 0 does not.
        If IsNothing(Value) = True Then Return True
        If IsDBNull(Value) = True Then Return True
        strTemp = Value.ToString
        If strTemp Is String.Empty Then Return True
        If strTemp.Trim.Length = 0 Then Return True
        Return False
    End Function

    Public Class JapaneseEraInfo
        Public StartDate As DateTime
        Public EraCode As Integer
        Public Name As String
        Public EnglishName As String

        Sub New(startDate As DateTime, eraCode As Integer, name As String, englishName As String)
            Me.StartDate = startDate
            Me.EraCode = eraCode
            Me.Name = name
            Me.EnglishName = englishName
        End Sub
    End Class

End Class
