' 代替: Microsoft.VisualBasic.Compatibility.VB6 (VB6互換ライブラリ) の Format 関数。
' 本プログラムが使う書式だけを扱う: 数値書式("#.0", "00" など)、日付書式("yymmddhhnnss")、文字書式("@", "!")。
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            If Style.IndexOf("@"c) >= 0 Then
                ' 文字書式: @ 1つが1文字。既定は右詰め、! があれば左詰め。長い文字列は切らない。
                Dim text As String = CStr(Expression)
                Dim places As Integer = Style.Length - Style.Replace("@", "").Length
                If Style.IndexOf("!"c) >= 0 Then Return text.PadRight(places)
                Return text.PadLeft(places)
            End If
            If TypeOf Expression Is Date Then
                Return CDate(Expression).ToString(DatePattern(Style))
            End If
            If IsNumeric(Expression) Then
                Return Strings.Format(CDbl(Expression), Style)
            End If
            Return CStr(Expression)
        End Function

        ''' <summary>
        ''' VB6の日付書式(mm は月、nn は分、hh は時)を.NETの書式にする
        ''' </summary>
        Private Function DatePattern(ByVal style As String) As String
            Dim sb As New System.Text.StringBuilder
            For Each c As Char In style
                Select Case Char.ToLower(c)
                    ' Every m or M becomes a month here, whereas VB6 Format shows minutes when m
                    ' or mm directly follows h or hh.
                    Case "m"c : sb.Append("M"c)
                    Case "n"c : sb.Append("m"c)
                    Case "h"c : sb.Append("H"c)
                    Case "y"c, "d"c, "s"c : sb.Append(Char.ToLower(c))
                    Case Else : sb.Append("\"c).Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function
    End Module
End Namespace
