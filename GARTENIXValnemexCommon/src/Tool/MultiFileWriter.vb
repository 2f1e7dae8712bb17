' Keeps appending StreamWriters open for many files at once, keyed by the upper-cased full path,
' so paths differing only in case share one writer. When more than MaxOpenNum are open, the writer
' opened earliest is closed before a new one is added, and reopening that file later appends
' again. The writers belong to this object and are closed by Dispose.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text

Namespace Tool

Public Class MultiFileWriter
    Implements IDisposable

    Private _managedFiles As New Dictionary(Of String, StreamWriter)
    Private _openOrder As New List(Of String)
    Private _MaxOpenNum As Integer
    Private _Encoding As System.Text.Encoding
    Private _disposed As Boolean = False


    Public Property MaxOpenNum As Integer
        Get
            Return _MaxOpenNum
        End Get
        Set(ByVal value As Integer)
            ' Values below 1 are ignored and the previous limit stays.
            If value >= 1 Then
                _MaxOpenNum = value
            End If
        End Set
    End Property
    Public Property Encoding As System.Text.Encoding
        Get
            Return _Encoding
        End Get
        Set(ByVal value As System.Text.Encoding)
            _Encoding = value
        End Set
    End Property

    Public Sub New()
        MaxOpenNum = 100
        Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    End Sub
    Public Sub New(ByVal maxOpenNum As Integer)
        Me.MaxOpenNum = maxOpenNum
        Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    End Sub
    Public Sub New(ByVal maxOpenNum As Integer, ByVal encoding As System.Text.Encoding)
        Me.MaxOpenNum = maxOpenNum
        Me.Encoding = encoding
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        SyncLock Me
            If _disposed Then Exit Sub
            _disposed = True
            If disposing Then
                For Each sw As StreamWriter In _managedFiles.Values
                    If sw IsNot Nothing Then
                        sw.Dispose()
                        sw = Nothing
                    End If
                Next
                _managedFiles.Clear()
            End If
        End SyncLock
    End Sub
    Protected Sub ThrowIfDisposed()
        If _disposed Then
            Throw New ObjectDisposedException(Me.GetType().FullName)
        End If
    End Sub

    Public Function GetStreamWriter(ByVal tagetFile As FileInfo) As StreamWriter

        ' A returned writer should not be disposed by the caller, since the cache would keep
        ' handing back the closed writer.
        ThrowIfDisposed()

        Dim fullName As String = tagetFile.FullName
        Dim msKey As String = fullName.ToUpper
        If _managedFiles.ContainsKey(msKey) Then
            Return _managedFiles(msKey)
        End If

        ' The check runs before adding, so up to MaxOpenNum + 1 writers can be open: with
        ' MaxOpenNum 2, a fourth file closes the first and three stay open.
        If _managedFiles.Count > _MaxOpenNum Then
            Dim oldKey As String = _openOrder(0)
            _managedFiles(oldKey).Dispose()
            _managedFiles.Remove(oldKey)
            _openOrder.Remove(oldKey)
        End If

        _managedFiles.Add(msKey, My.Computer.FileSystem.OpenTextFileWriter(fullName, True, _Encoding))
        _openOrder.Add(msKey)
        Return _managedFiles(msKey)
    End Function
End Class

End Namespace
