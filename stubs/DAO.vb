' 代替: Microsoft DAO (Jetデータベースエンジン, COM)。
' SQLite(Mono.Data.Sqlite)の上で、本プログラムが呼ぶメンバーだけを実装する。
' データベースファイルがない場合は、同じ名前の .sql (スキーマとマスタ行) から作成する。
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
    End Enum

    Public Class DBEngine
        ''' <summary>
        ''' データベースを開く(パスの \ はこの環境の区切り文字に置き換える)
        ''' </summary>
        Public Function OpenDatabase(ByVal Name As String) As Database
            Dim path As String = Name.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            ' DAO's OpenDatabase raises an error for a missing file. Here, opening the connection
            ' creates an empty SQLite file instead, which is filled from the .sql script only when
            ' one exists.
            Dim isNew As Boolean = Not File.Exists(path)
            SqliteFunction.RegisterFunction(GetType(JetCStr))
            Dim con As New SqliteConnection("Data Source=" & path)
            con.Open()
            If isNew Then
                Dim script As String = System.IO.Path.ChangeExtension(path, ".sql")
                If File.Exists(script) Then
                    Using cmd As New SqliteCommand(File.ReadAllText(script), con)
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            End If
            Return New Database(con)
        End Function
    End Class

    Public Class DBEngineClass
        Inherits DBEngine
    End Class

    ''' <summary>
    ''' JetのCStr: VBのCStrと同じ文字列にする。日付列の値は日付として変換する。
    ''' </summary>
    <SqliteFunction(Name:="CStr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class JetCStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim v As Object = args(0)
            If IsDBNull(v) OrElse v Is Nothing Then Return DBNull.Value
            If TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2}(\.\d+)?)?$") Then
                Return CStr(Date.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture))
            End If
            Return CStr(v)
        End Function
    End Class

    Public Class Database
        Private ReadOnly _con As SqliteConnection

        Friend Sub New(ByVal con As SqliteConnection)
            _con = con
        End Sub

        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As RecordsetTypeEnum = RecordsetTypeEnum.dbOpenDynaset) As Recordset
            Return New Recordset(_con, Name, Type)
        End Function

        Public Sub Close()
            _con.Close()
        End Sub
    End Class

    Public Class Recordset
        Private Const RowIdColumn As String = "__rowid"
        Private ReadOnly _con As SqliteConnection
        Private ReadOnly _table As String
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        Private _pos As Integer
        Private _buffer As Object()
        Private _adding As Boolean

        Friend Sub New(ByVal con As SqliteConnection, ByVal sql As String, ByVal type As RecordsetTypeEnum)
            _con = con
            If type <> RecordsetTypeEnum.dbOpenSnapshot Then
                ' ダイナセットは1つの表を対象とし、行を書き戻すために rowid も読む
                _table = Regex.Match(sql, "\bFROM\s+([^\s(]+)", RegexOptions.IgnoreCase).Groups(1).Value
                ' Unlike a DAO dynaset, all rows are copied into memory once at open, so changes
                ' made through another Recordset are not seen by this one.
                sql = Regex.Replace(sql, "^\s*SELECT\b", "SELECT rowid AS " & RowIdColumn & ",", RegexOptions.IgnoreCase)
            End If
            Using cmd As New SqliteCommand(sql, con)
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To reader.FieldCount - 1
                        _names.Add(reader.GetName(i))
                    Next
                    Do While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        _rows.Add(row)
                    Loop
                End Using
            End Using
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= _rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Counts every row at once, whereas a DAO dynaset or snapshot reports only the rows
        ''' reached so far until MoveLast is called.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public Sub MoveFirst()
            CheckNotEmpty()
            _pos = 0
        End Sub

        Public Sub MoveLast()
            CheckNotEmpty()
            _pos = _rows.Count - 1
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("カレント レコードがありません。")
            _pos += 1
        End Sub

        Public Sub AddNew()
            _buffer = New Object(_names.Count - 1) {}
            For i As Integer = 0 To _buffer.Length - 1
                _buffer(i) = DBNull.Value
            Next
            _adding = True
        End Sub

        Public Sub Edit()
            _buffer = CType(CurrentRow().Clone(), Object())
            _adding = False
        End Sub

        Public Sub Update()
            If _buffer Is Nothing Then Throw New InvalidOperationException("AddNew または Edit を実行していません。")
            If _table = "" Then Throw New InvalidOperationException("スナップショットは更新できません。")
            Using cmd As New SqliteCommand(_con)
                Dim cols As New List(Of Integer)
                For i As Integer = 1 To _names.Count - 1
                    If _adding AndAlso IsDBNull(_buffer(i)) Then Continue For
                    cmd.Parameters.AddWithValue("@p" & i, _buffer(i))
                    cols.Add(i)
                Next
                If _adding Then
                    cmd.CommandText = "INSERT INTO " & _table & " (" & String.Join(",", cols.ConvertAll(Function(c) "[" & _names(c) & "]")) &
                        ") VALUES (" & String.Join(",", cols.ConvertAll(Function(c) "@p" & c)) & "); SELECT last_insert_rowid();"
                    _buffer(0) = cmd.ExecuteScalar()
                    _rows.Add(_buffer)
                Else
                    cmd.CommandText = "UPDATE " & _table & " SET " & String.Join(",", cols.ConvertAll(Function(c) "[" & _names(c) & "] = @p" & c)) &
                        " WHERE rowid = @id"
                    cmd.Parameters.AddWithValue("@id", _buffer(0))
                    cmd.ExecuteNonQuery()
                    _rows(_pos) = _buffer
                End If
            End Using
            _buffer = Nothing
        End Sub

        Public Sub Close()
            _rows.Clear()
        End Sub

        Friend Function IndexOf(ByVal name As String) As Integer
            Dim i As Integer = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 OrElse _names(i) = RowIdColumn Then Throw New IndexOutOfRangeException("この コレクションには項目がありません。: " & name)
            Return i
        End Function

        Friend Property Value(ByVal index As Integer) As Object
            Get
                If _buffer IsNot Nothing Then Return _buffer(index)
                Return CurrentRow()(index)
            End Get
            Set(ByVal v As Object)
                If _buffer Is Nothing Then Throw New InvalidOperationException("AddNew または Edit を実行していません。")
                _buffer(index) = If(v, DBNull.Value)
            End Set
        End Property

        Private Function CurrentRow() As Object()
            If EOF Then Throw New InvalidOperationException("カレント レコードがありません。")
            Return _rows(_pos)
        End Function

        Private Sub CheckNotEmpty()
            If _rows.Count = 0 Then Throw New InvalidOperationException("カレント レコードがありません。")
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset
        Friend Sub New(ByVal rs As Recordset)
            _rs = rs
        End Sub
        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Return New Field(_rs, _rs.IndexOf(name))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _index As Integer
        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
            _rs = rs
            _index = index
        End Sub
        Public Property Value As Object
            Get
                Return _rs.Value(_index)
            End Get
            Set(ByVal v As Object)
                _rs.Value(_index) = v
            End Set
        End Property
    End Class
End Namespace
