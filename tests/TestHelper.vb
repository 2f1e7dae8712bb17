Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テスト中に開いたモーダル画面を閉じる。MsgBox は OK で閉じて文言を、プレビュー画面は文書を記録する
''' </summary>
Friend Class DialogCatcher
    Implements IDisposable
    ''' <summary>
    ''' Messages gets the text read from a non-public field of each message box, Documents gets the
    ''' ARDocument property of each preview form, and Dialogs gets the Name of any other modal form,
    ''' each appended in the order the timer finds them.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Documents As New List(Of Object)
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>
    ''' Remembers forms already answered, so a form still visible before its ShowDialog returns is
    ''' not recorded twice.
    ''' </summary>
    Private ReadOnly _handled As New HashSet(Of Form)
    ''' <summary>
    ''' A Windows Forms timer raises Tick through the message loop, so it keeps firing while a modal
    ''' dialog runs its own loop.
    ''' </summary>
    Private ReadOnly _timer As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Polling starts as soon as the object is built; wrap it in Using so Dispose stops the timer.
    ''' </summary>
    Public Sub New()
        AddHandler _timer.Tick, AddressOf Tick
        _timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' The open forms are copied to a list first, because closing a dialog changes
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Forms opened with Show, such as the entry screen, are skipped because they are not
            ' modal.
            If Not f.Visible OrElse Not f.Modal OrElse _handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            ElseIf f.GetType().Name = "frm_Preview" Then
                Documents.Add(CallByName(f, "ARDocument", CallType.Get))
            Else
                Dialogs.Add(f.Name)
            End If
            _handled.Add(f)
            ' Setting DialogResult ends the modal loop, so the code under test continues as if OK
            ' was pressed.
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
        ' The "N" format gives 32 hex digits with no hyphens, so each call gets its own new
        ' folder.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "hito" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HitoSyoukan.sql"), Path.Combine(dir, "HitoSyoukan.sql"))
        ' The database goes into the shared gbSess used by Query and SetSettings; the folder path
        ' is returned.
        gbSess = DAODBEngine_definst.OpenDatabase(dir & "\HitoSyoukan.db")
        Return dir
    End Function

    ''' <summary>
    ''' SQL の列 v を全行読む
    ''' </summary>
    Public Function Query(ByVal sql As String) As List(Of Object)
        Dim rows As New List(Of Object)
        ' The SQL must name its output column v, or Fields("v") fails.
        Dim rs As DAO.Recordset = gbSess.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' An empty result gives an empty list.
        Do Until rs.EOF
            rows.Add(rs.Fields("v").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        Return rows
    End Function

    ''' <summary>
    ''' 入力画面で請求データを1件登録する(診療科1、外来、社保、3割、令和6年3月、1000点、3000円)
    ''' </summary>
    Public Sub EnterClaim(ByVal f As Frm_Entry, ByVal codeIndex As Integer, ByVal recipient As String, ByVal name As String, ByVal birthday As String)
        f.cmb_Code.SelectedIndex = codeIndex
        f.txt_Recipient.Text = recipient
        f.txt_Name.Text = name
        f.txt_Birthday.Text = birthday
        f.cmb_Treatment.SelectedIndex = 0
        f.cmb_Hospitalization.SelectedIndex = 1
        f.cmb_Insurance.SelectedIndex = 0
        f.txt_InsuranceNo.Text = "06123456"
        f.cmb_Ratio.SelectedIndex = 2
        f.txt_Diagnosis.Text = "50603"
        f.txt_Days.Text = "5"
        f.txt_Total.Text = "1000"
        f.txt_Payment.Text = "3000"
        ' The Click handler runs at once; a DialogCatcher must be live to close any message box it
        ' shows.
        f.Cmd_Entry.PerformClick()
    End Sub

    ''' <summary>
    ''' 2人の受給者の請求データ3件を入力画面から登録する
    ''' </summary>
    Public Sub EnterThreeClaims()
        Dim f As New Frm_Entry
        f.Show()
        ' The first and third calls use the same recipient, giving two claims for 123456789 and
        ' one for 222222222.
        EnterClaim(f, 0, "123456789", "山田花子", "4150101")
        EnterClaim(f, 1, "222222222", "佐藤次郎", "4200515")
        EnterClaim(f, 0, "123456789", "山田花子", "4150101")
        f.Close()
    End Sub

    ''' <summary>
    ''' メニューの非公開の処理を呼ぶ
    ''' </summary>
    Public Sub CallMenu(ByVal menu As Frm_Menu, ByVal name As String)
        ' An exception thrown by the called method arrives wrapped in a TargetInvocationException.
        GetType(Frm_Menu).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, Nothing)
    End Sub

    ''' <summary>
    ''' 初期設定と請求月(令和6年4月)を設定マスタに書く
    ''' </summary>
    Public Sub SetSettings(ByVal type As Integer)
        Dim rs As DAO.Recordset = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the current record, the first row, is edited, so T_設定 must already hold at least
        ' one row.
        rs.Edit()
        rs.Fields("request").Value = #2024-04-01#
        rs.Fields("type").Value = type
        rs.Fields("kencd").Value = "01"
        rs.Fields("tencd").Value = "1"
        rs.Fields("no").Value = "0113719"
        rs.Fields("eda").Value = "01"
        rs.Fields("name").Value = "テスト医院"
        rs.Fields("insurance").Value = "1"
        ' Without Update the edits are dropped when the recordset closes.
        rs.Update()
        rs.Close()
    End Sub
End Module
