Imports DAO
Imports GARTENIX.Valnemex.Common.DateMethod.DateMethod

''' <summary>
''' 共通モジュール(起動、データベース接続、共通関数)
''' </summary>
Module Mdl_Common

    ''' <summary>
    ''' Opened once in Main and shared by the forms; lofncDisConnect closes it.
    ''' </summary>
    Public gbSess As Database       '接続中のデータベース
    Public gbRequest As Date        '請求月
    Public gbSQL As String          '一覧表のSQL

    ''' <summary>
    ''' 起動処理: 実行ファイルと同じフォルダのデータベースを開き、メニューを表示する
    ''' </summary>
    Public Sub Main()
        Application.EnableVisualStyles()
        gbSess = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\HitoSyoukan.db")
        ' Run returns only when Frm_Menu closes.
        Application.Run(Frm_Menu)
    End Sub

    ''' <summary>
    ''' データベース切断
    ''' </summary>
    Public Sub lofncDisConnect()
        ' After the first call gbSess is Nothing, so a second call does nothing.
        If Not gbSess Is Nothing Then
            gbSess.Close()
            gbSess = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 設定マスタの請求月を和暦(ggyy年MM月)で返す。未設定なら空文字
    ''' </summary>
    Public Function lofncRequestKanji() As String
        Dim rs As Recordset
        ' The result stays empty when T_設定 has no row or request is Null.
        lofncRequestKanji = ""
        rs = gbSess.OpenRecordset("SELECT request FROM T_設定", RecordsetTypeEnum.dbOpenSnapshot)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("request").Value) Then
                lofncRequestKanji = DateTimeToWarekiKanji(rs.Fields("request").Value, WarekiKanjiType.ggyyMM)
            End If
        End If
        rs.Close()
        rs = Nothing
    End Function

    ''' <summary>
    ''' 医療機関番号のチェックデジット(県2桁・点数表1桁・コード6桁の9桁から求める)
    ''' </summary>
    ''' <param name="wkNo">医療機関番号の先頭9桁</param>
    ''' <returns>チェックデジット1桁</returns>
    Public Function lofncCheckDigit(ByVal wkNo As String) As String
        Dim loTotal As Integer = 0
        Dim loWeight As Integer = 2
        Dim loValue As Integer

        '末尾の桁から 2, 1, 2, 1… の重みを掛け、2桁になった積は各桁の和とする
        For i As Integer = Len(wkNo) To 1 Step -1
            ' Val makes any non-digit character count as 0.
            loValue = CInt(Val(Mid(wkNo, i, 1))) * loWeight
            loTotal = loTotal + (loValue \ 10) + (loValue Mod 10)
            loWeight = 3 - loWeight
        Next

        Return CStr((10 - loTotal Mod 10) Mod 10)
    End Function

End Module
