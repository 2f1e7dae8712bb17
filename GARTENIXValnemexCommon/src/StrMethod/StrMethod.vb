' Provides string helpers that measure by Shift_JIS bytes, where a half-width character counts as
' one byte and a full-width one as two. LeftBToChar trims by whole characters, while LeftB and
' MidB cut the encoded bytes at 1-based byte positions and decode the slice.
Imports System.Text

Namespace StrMethod
Public Module StrMethod
    Public Function LenB(ByVal stTarget As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function

    Public Function LeftBToChar(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        Dim strChar As String
        Dim strTmp As String
        ' 共通関数の実装
        If LenB(stTarget) > iByteSize Then
            strTmp = ""
            For Each strChar In stTarget
                ' Adds characters while the byte total stays within the limit, so a two-byte
                ' character is never split: "あいう" with limit 3 gives "あ".
                If LenB(strTmp & strChar.ToString) > iByteSize Then Exit For
                strTmp &= strChar.ToString
            Next
            Return strTmp
        Else
            Return stTarget
        End If
    End Function

    Public Function LeftB(ByVal stTarget As String, ByVal iByteSize As Integer) As String
        ' 共通関数の実装
        If LenB(stTarget) > iByteSize Then
            Return MidB(stTarget, 1, iByteSize)
        Else
            Return stTarget
        End If
    End Function

    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer) As String
        ' 共通関数の実装
        Dim stRet As String = vbNullString
        Dim encSJis As Encoding
        Dim abyTmp As Byte()
        Dim iByteLen As Integer
        encSJis = System.Text.Encoding.GetEncoding("Shift_JIS")
        abyTmp = encSJis.GetBytes(stTarget)
        iByteLen = abyTmp.Length
        ' iStart is 1-based and the slice runs to the end of the bytes, so "abcdef" from 3 gives
        ' "cdef".
        stRet = encSJis.GetString(abyTmp, iStart - 1, iByteLen - iStart + 1)

        Return stRet
    End Function

    Public Function MidB(ByVal stTarget As String, ByVal iStart As Integer, ByVal iByteSize As Integer) As String
        ' 共通関数の実装
        Dim stRet As String = vbNullString
        Dim encSJis As Encoding
        Dim abyTmp As Byte()
        Dim iByteLen As Integer
        encSJis = System.Text.Encoding.GetEncoding("Shift_JIS")
        abyTmp = encSJis.GetBytes(stTarget)
        iByteLen = abyTmp.Length
        ' A slice running past the end is shortened to the remaining bytes: "abcdef" with start 5
        ' and size 4 gives "ef".
        If iStart + iByteSize - 1 > iByteLen Then
            stRet = encSJis.GetString(abyTmp, iStart - 1, iByteLen - iStart + 1)
        Else
            stRet = encSJis.GetString(abyTmp, iStart - 1, iByteSize)
        End If

        Return stRet
    End Function
End Module
End Namespace
