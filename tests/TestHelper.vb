Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テスト中に表示された MsgBox を OK で閉じて文言を記録し、プレビュー画面は文書を記録して閉じる
''' </summary>
Friend Class DialogCatcher
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Documents As New List(Of Object)
    Private ReadOnly _handled As New HashSet(Of Form)
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler _timer.Tick, AddressOf Tick
        _timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse _handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            ElseIf f.GetType().Name = "frm_Preview" Then
                Documents.Add(CallByName(f, "ARDocument", CallType.Get))
            Else
                Continue For
            End If
            _handled.Add(f)
            f.DialogResult = DialogResult.OK
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class

''' <summary>
''' 同梱のスクリプトから作った新しいデータベースを開く(Sub Main と同じ開き方)
''' </summary>
Friend Module TestDb
    Public Function OpenNew() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "hito" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HitoSyoukan.sql"), Path.Combine(dir, "HitoSyoukan.sql"))
        gbSess = DAODBEngine_definst.OpenDatabase(dir & "\HitoSyoukan.db")
        Return dir
    End Function

    Public Function Query(ByVal sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Dim rs As DAO.Recordset = gbSess.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do Until rs.EOF
            rows.Add(CStr(rs.Fields("v").Value))
            rs.MoveNext()
        Loop
        rs.Close()
        Return rows
    End Function

    ''' <summary>
    ''' 初期設定と請求月(令和6年4月)を設定マスタに書く
    ''' </summary>
    Public Sub SetSettings(ByVal type As Integer)
        Dim rs As DAO.Recordset = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.Edit()
        rs.Fields("request").Value = #2024-04-01#
        rs.Fields("type").Value = type
        rs.Fields("kencd").Value = "01"
        rs.Fields("tencd").Value = "1"
        rs.Fields("no").Value = "0113719"
        rs.Fields("eda").Value = "01"
        rs.Fields("name").Value = "テスト医院"
        rs.Fields("insurance").Value = "1"
        rs.Update()
        rs.Close()
    End Sub
End Module
