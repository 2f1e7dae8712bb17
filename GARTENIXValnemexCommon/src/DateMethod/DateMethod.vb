' Converts between Date values, Gregorian date numbers such as 20240305, Japanese-era digit
' strings, era-name kanji text and era English-letter text, and computes ages and the range of
' birth dates for an age. Era names, codes and years all come from the JapaneseEra calls; this
' module only slices, pads and reassembles their results. The string forms chain through each
' other: alphabet text is rebuilt into an era digit string and parsed by
' WarekiNumberStringToDateTimeNullable, and date-number strings pass through DateNumberToDateTime
' before DateTimeToWarekiKanji. Most failure paths return Nothing rather than throwing, which for
' a Date return type means Date.MinValue.
Namespace DateMethod
Partial Public Module DateMethod
    Private Enum FieldCode
        CODEKBNID = 1
        CODE = 2
        DEFINITIONNAME = 3
        NAIYO = 4
        DISPLAYNAME = 5
        SHORTNAME = 6
        BIKOU = 7
    End Enum
    ''' <summary>
    ''' 値がNULL状態であるかを評価して返す
    ''' </summary>
    Private Function IsNull(ByVal Value As Object) As Boolean
        ' Treats Nothing, DBNull and any value whose text is empty as null; for example the
        ' integer 0 is not null because its text is "0".
        If IsNothing(Value) Then
            Return True
        End If

        If IsDBNull(Value) Then
            Return True
        End If

        Dim sTmp As String = Value.ToString()

        If sTmp Is String.Empty Then
            Return True
        End If

        ' Whitespace-only text such as "   " also counts as null.
        If sTmp.Trim.Length = 0 Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' 生年月日から基準日時点での満年齢を計算して返します
    ''' </summary>
    Public Function CalcAgeCountAtBirthDay(ByVal birthDay As Date, _
                                           ByVal baseDay As Date) As Integer
        ' Age is the difference in years, minus one when the base day's month and day fall before
        ' the birth month and day. Both MMdd strings are four fixed-width digits, so comparing
        ' them as strings orders them like numbers. For birth 2013-04-11 and base 2024-04-10, 11
        ' less one gives 10. A 29 February birthday compares as "0229", so in a non-leap year the
        ' age rises on 1 March.
        Dim nextBirthDay As Integer = 0

        Dim nAge As Integer = baseDay.Year - birthDay.Year

        If Format(baseDay, "MMdd") < Format(birthDay, "MMdd") Then
            nextBirthDay = -1
        End If

        Return nAge + nextBirthDay

    End Function

    ''' <summary>
    ''' 指定した基準日時点での対象年齢の最初の誕生日を返します
    ''' （誕生日が来ていない場合、当月内ならば最初の誕生日、20XX年12月末時点などならば、基準年月でカウントした次年の最初の誕生日）
    ''' </summary>
    Public Function GetStartBirthDayCountAtBirthDay(ByVal baseDay As Date, ByVal targetAge As Integer) As Date
        ' Searches birth dates one day at a time, starting from today. A candidate that gives too
        ' young an age moves one day earlier, and one that gives too old an age moves one day
        ' later, until the age at baseDay equals targetAge. Age never rises as the birth date
        ' moves later, so each step moves toward the matching range. The number of iterations
        ' grows with how far that range lies from today.
        Dim dateTmp As Date = Now.Date

        '年齢が目標の数となる日付を求める（存在しない場合スキップも考慮）
        Do
            Dim calcAge As Integer = CalcAgeCountAtBirthDay(dateTmp, baseDay)

            If calcAge < targetAge Then
                dateTmp = dateTmp.AddDays(-1)

            ElseIf calcAge > targetAge Then
                dateTmp = dateTmp.AddDays(1)

            Else '= の場合
                Exit Do

            End If

        Loop

        '最初の誕生日を求める（存在する誕生日であればスキップも考慮）
        Dim valueTmp As Date = dateTmp

        ' Walks backward while the previous day still gives targetAge, and returns the earliest
        ' matching birth date. Example: for baseDay 2024-04-10 and targetAge 10, births from
        ' 2013-04-11 to 2014-04-10 match. 2013-04-11 is returned because 2013-04-10 already gives
        ' 11.
        Do
            dateTmp = valueTmp.AddDays(-1)

            If CalcAgeCountAtBirthDay(dateTmp, baseDay) <> targetAge Then

                Return valueTmp

            Else '一日前も同じ年齢の場合
                '一日前に更新
                valueTmp = dateTmp

            End If

        Loop

    End Function

    ''' <summary>
    ''' Runs the same search on an era digit string: the base is parsed with
    ''' WarekiNumberStringToDateTime, and the result is formatted as era code, two-digit era year,
    ''' month and day.
    ''' </summary>
    Public Function GetStartBirthDayCountAtBirthDay(ByVal baseWarekiNumber As String, ByVal targetAge As Integer) As String
        Return DateTimeToWarekiNumberString(GetStartBirthDayCountAtBirthDay(WarekiNumberStringToDateTime(baseWarekiNumber), targetAge), WarekiNumberStringType.ggyyMMdd)
    End Function

    ''' <summary>
    ''' 生年月日から基準日より一日前時点での満年齢を計算して返します
    ''' </summary>
    Public Function CalcAgeCountAtPrevBirthDay(ByVal birthDay As Date, _
                                           ByVal baseDay As Date) As Integer
        ' Moving the base forward one day makes the age rise on the day before each birthday. For
        ' example, birth 2000-04-11 with base 2024-04-10 is evaluated at 2024-04-11 and gives 24
        ' instead of 23.
        baseDay = baseDay.AddDays(1)

        Return CalcAgeCountAtBirthDay(birthDay, baseDay)

    End Function
    ''' <summary>
    ''' 指定した基準日より一日前の時点での対象年齢の最初の誕生日を返します
    ''' （誕生日が来ていない場合、当月内ならば最初の誕生日、20XX年12月末時点などならば、基準年月でカウントした次年の最初の誕生日）
    ''' </summary>
    Public Function GetStartBirthDayCountAtPrevBirthDay(ByVal baseDay As Date, ByVal targetAge As Integer) As Date
        ' Uses the same two-phase search as GetStartBirthDayCountAtBirthDay but with the shifted
        ' age, so the matching range lies one day later. For baseDay 2024-04-10 and targetAge 10
        ' the result is 2013-04-12.
        Dim dateTmp As Date = Now.Date

        '年齢が目標の数となる日付を求める（存在しない場合スキップも考慮）
        Do
            Dim calcAge As Integer = CalcAgeCountAtPrevBirthDay(dateTmp, baseDay)

            If calcAge < targetAge Then
                dateTmp = dateTmp.AddDays(-1)

            ElseIf calcAge > targetAge Then
                dateTmp = dateTmp.AddDays(1)

            Else '= の場合
                Exit Do

            End If

        Loop

        '最初の誕生日を求める（存在する誕生日であればスキップも考慮）
        Dim valueTmp As Date = dateTmp

        ' Steps back to the earliest birth date whose shifted age still equals targetAge.
        Do
            dateTmp = valueTmp.AddDays(-1)

            If CalcAgeCountAtPrevBirthDay(dateTmp, baseDay) <> targetAge Then

                Return valueTmp

            Else '一日前も同じ年齢の場合
                '一日前に更新
                valueTmp = dateTmp

            End If

        Loop

    End Function

    ''' <summary>
    ''' Era-string wrapper for the shifted search, with the same parsing and ggyyMMdd output as the
    ''' unshifted overload.
    ''' </summary>
    Public Function GetStartBirthDayCountAtPrevBirthDay(ByVal baseWarekiNumber As String, ByVal targetAge As Integer) As String
        Return DateTimeToWarekiNumberString(GetStartBirthDayCountAtPrevBirthDay(WarekiNumberStringToDateTime(baseWarekiNumber), targetAge), WarekiNumberStringType.ggyyMMdd)
    End Function

#Region "数え年関連"

    ''' <summary>
    ''' 生年月日から基準日時点での満年齢を数え年で計算して返します
    ''' </summary>
    Public Function CalcAgeKazoeDoshi(ByVal birthDay As Date, _
                                           ByVal baseDay As Date) As Integer
        ' Counts age as the difference in years plus one and ignores month and day entirely: birth
        ' 2023-12-31 with base 2024-01-01 gives 2.
        Dim nextBirthDay As Integer = 1

        Dim nAge As Integer = baseDay.Year - birthDay.Year

        Return nAge + nextBirthDay

    End Function


#End Region

    ''' <summary>
    ''' Date型を和暦漢字へ変換する
    ''' </summary>
    Public Function DateTimeToWarekiKanji(ByVal value As Date, Optional ByVal toType As WarekiKanjiType = WarekiKanjiType.ggyyMMdd) As String
        If IsNothing(value) Then
            Return Nothing
        End If

        If IsDate(value) = False Then
            Return Nothing
        End If

        ' The output is the era name, then the era year as at least two digits followed by 年, then
        ' the rest of the chosen pattern as rendered by Date.ToString.
        Dim formatType As String
        Select Case toType
            Case WarekiKanjiType.ggyy
                formatType = "ggyy年"
            Case WarekiKanjiType.ggyyMM
                formatType = "ggyy年MM月"
            Case WarekiKanjiType.ggyyMMddHH
                formatType = "ggyy年MM月dd日HH時"
            Case WarekiKanjiType.ggyyMMddHHmmss
                formatType = "ggyy年MM月dd日HH時mm分ss秒"
            ' NotSelected and any other unlisted value fall here and produce the ggyyMMdd layout.
            Case Else
                formatType = "ggyy年MM月dd日"

        End Select


        Dim rtn As String
        ' Mid from position 6 strips the five-character prefix "ggyy年". What remains is a .NET
        ' custom format such as "MM月dd日HH時", in which the kanji are copied literally. For ggyy
        ' nothing remains, so only era and year are emitted. Example: 14:00 on 5 March with
        ' ggyyMMddHH appends "03月05日14時".
        Dim tmpBSFormat As String = Mid(formatType, 6)
        If tmpBSFormat <> "" Then

            rtn = String.Format("{0}", JapaneseEra.GetName(value)) & _
            String.Format("{0:D2}年", JapaneseEra.GetEraYear(value)) & _
            String.Format("{0}", value.ToString(tmpBSFormat))

        Else
            rtn = String.Format("{0}", JapaneseEra.GetName(value)) & _
           String.Format("{0:D2}年", JapaneseEra.GetEraYear(value))

        End If
        Return rtn
    End Function
    ''' <summary>
    ''' Date型を和暦英字へ変換する
    ''' </summary>
    Public Function DateTimeToWarekiAlphabet(ByVal value As Date, Optional ByVal toType As WarekiAlphabetType = WarekiAlphabetType.ggyyMMdd, Optional ByVal fillType As WarekiAlphabetFillType = WarekiAlphabetFillType.ZeroFill) As String
        ' Wraps the Date in a Nullable so that both overloads share one implementation.
        Return DateTimeToWarekiAlphabet(New Date?(value), toType, fillType)
    End Function
    ''' <summary>
    ''' Date型を和暦英字へ変換する
    ''' </summary>
    Public Function DateTimeToWarekiAlphabet(ByVal value As Date?, Optional ByVal toType As WarekiAlphabetType = WarekiAlphabetType.ggyyMMdd, Optional ByVal fillType As WarekiAlphabetFillType = WarekiAlphabetFillType.ZeroFill) As String
        ' An empty Nullable returns Nothing before value.Value is read.
        If IsNothing(value) Then
            Return Nothing
        End If

        If IsDate(value) = False Then
            Return Nothing
        End If

        Dim dt As Date = value.Value

        ' Builds "era/year/month/day" from the English era name, the era year and the unpadded
        ' month and day. It then splits on "/" so that each part can be read back by index and
        ' padded separately.
        Dim workSplit As String() = Split(String.Format("{0}/", JapaneseEra.GetEnglishName(dt)) & _
        String.Format("{0}/", JapaneseEra.GetEraYear(dt)) & _
        String.Format("{0}/{1}", dt.Month, dt.Day), "/")

        Dim workEG As String = workSplit(0)
        Dim workYY As String = workSplit(1)
        Dim workMM As String = workSplit(2)
        Dim workDD As String = workSplit(3)

        ' Each numeric part is padded to two characters with zeros or spaces. Era year 5 on 7
        ' March gives "05/03/07" after the era name with ZeroFill, and " 5/ 3/ 7" with SpaceFill.
        ' Parts already two or more digits wide are left unchanged.
        If fillType = WarekiAlphabetFillType.ZeroFill Then
            workYY = workYY.PadLeft(2, "0"c)
        Else
            workYY = workYY.PadLeft(2, " "c)
        End If

        If fillType = WarekiAlphabetFillType.ZeroFill Then
            workMM = workMM.PadLeft(2, "0"c)
        Else
            workMM = workMM.PadLeft(2, " "c)
        End If

        If fillType = WarekiAlphabetFillType.ZeroFill Then
            workDD = workDD.PadLeft(2, "0"c)
        Else
            workDD = workDD.PadLeft(2, " "c)
        End If

        ' The era name and year are joined without a separator; slashes only come before month and
        ' day. This is the layout WarekiAlphabetToDateTime slices by character position.
        Select Case toType
            Case WarekiAlphabetType.ggyy
                Return workEG & workYY
            Case WarekiAlphabetType.ggyyMM
                Return workEG & workYY & "/" & workMM
            Case WarekiAlphabetType.ggyyMMdd
                Return workEG & workYY & "/" & workMM & "/" & workDD
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Date型を日付数値へ変換する
    ''' </summary>
    Public Function DateTimeToDateNumber(ByVal value As Date, Optional ByVal toType As DateNumberType = DateNumberType.yyyyMMdd) As Long

        ' Date.MinValue maps to 0, which is the value DateNumberToDateTime turns back into
        ' Nothing, so an unset Date round-trips.
        If value = Date.MinValue Then
            Return 0
        End If

        Dim rtn As Long = 0

        ' Each layout shifts the fields into decimal positions. For 5 March 2024 14:07:09 the
        ' results are 202403 for yyyyMM, 20240305 for yyyyMMdd, 2024030514 for yyyyMMddHH and
        ' 20240305140709 for yyyyMMddHHmmss.
        Select Case toType
            Case DateNumberType.yyyyMM
                rtn = value.Year * 100
                rtn += value.Month
            Case DateNumberType.yyyyMMdd
                rtn = value.Year * 10000
                rtn += value.Month * 100
                rtn += value.Day
            Case DateNumberType.yyyyMMddHH
                rtn = value.Year * 1000000
                rtn += value.Month * 10000
                rtn += value.Day * 100
                rtn += value.Hour
            Case DateNumberType.yyyyMMddHHmmss
                ' The Long literal makes this product a Long, since the 14-digit result does not
                ' fit in an Integer.
                rtn = value.Year * 10000000000
                rtn += value.Month * 100000000
                rtn += value.Day * 1000000
                rtn += value.Hour * 10000
                rtn += value.Minute * 100
                rtn += value.Second
        End Select

        Return rtn
    End Function

    ''' <summary>
    ''' Date型を和暦数値へ変換する
    ''' </summary>
    Public Function DateTimeToWarekiNumberString(ByVal value As Date, Optional ByVal toType As WarekiNumberStringType = WarekiNumberStringType.ggyyMM) As String
        If IsNull(value) Then
            Return Nothing
        End If

        ' The default layout is ggyyMM. The result is the era code, the era year as at least two
        ' digits, then month and optionally day.
        Dim formatType As String
        Select Case toType
            Case WarekiNumberStringType.ggyy
                formatType = "ggyy"
            Case WarekiNumberStringType.ggyyMM
                formatType = "ggyyMM"
            Case WarekiNumberStringType.ggyyMMdd
                formatType = "ggyyMMdd"
            Case Else
                Return Nothing
        End Select


        Dim rtn As String
        ' Mid from position 5 drops "ggyy", leaving "MM" or "MMdd" for Date.ToString, or nothing
        ' for ggyy. Era year 6 on 5 March with ggyyMMdd gives the era code followed by "060305".
        ' With a one-character code, WarekiNumberStringToDateTimeNullable can read this back.
        Dim tmpBSFormat As String = Mid(formatType, 5)
        If tmpBSFormat <> "" Then

            rtn = String.Format("{0}", JapaneseEra.GetEraCode(value)) & _
            String.Format("{0:D2}", JapaneseEra.GetEraYear(value)) & _
            String.Format("{0}", value.ToString(tmpBSFormat))

        Else
            rtn = String.Format("{0}", JapaneseEra.GetEraCode(value)) & _
           String.Format("{0:D2}", JapaneseEra.GetEraYear(value))

        End If
        Return rtn
    End Function
    ''' <summary>
    ''' 日付数値をDate型へ変換する
    ''' </summary>
    Public Function DateNumberToDateTime(ByVal value As Long) As DateTime

        ' Returning Nothing from a DateTime function yields Date.MinValue, so zero, unmatched
        ' digit counts and invalid fields all come back as MinValue.
        If value = 0 Then
            Return Nothing
        End If


        Dim workValue As Long = value

        Dim yyyy As Integer = 1
        Dim MM As Integer = 1
        Dim dd As Integer = 1
        Dim HH As Integer = 0
        Dim mi As Integer = 0
        Dim ss As Integer = 0

        Try
            ' The digit count selects the layout. Up to 4 digits is a year alone, 6 is yyyyMM, 8
            ' yyyyMMdd, 10 yyyyMMddHH, 12 yyyyMMddHHmm and 14 yyyyMMddHHmmss. Missing fields
            ' default to 1 for month and day and 0 for time. Counts of 5, 7, 9, 11, 13 or more
            ' than 14 digits match no case.
            Select Case value

                Case Is < 1
                    Return Nothing '重複
                Case 1 To 9999
                    yyyy = CInt(value)
                    Return New DateTime(yyyy, MM, dd)
                Case 100000 To 999999
                    yyyy = CInt(workValue \ 100)
                    workValue -= yyyy * 100L
                    MM = CInt(workValue)
                    Return New DateTime(yyyy, MM, dd)
                Case 10000000 To 99999999
                    ' Fields are peeled off with integer division and subtraction: 20240305 gives
                    ' yyyy 2024, remainder 305, MM 3, remainder 5, dd 5.
                    yyyy = CInt(workValue \ 10000)
                    workValue -= yyyy * 10000L
                    MM = CInt(workValue \ 100)
                    workValue -= MM * 100L
                    dd = CInt(workValue)
                    Return New DateTime(yyyy, MM, dd)
                Case 1000000000 To 9999999999
                    yyyy = CInt(workValue \ 1000000)
                    workValue -= yyyy * 1000000L
                    MM = CInt(workValue \ 10000)
                    workValue -= MM * 10000L
                    dd = CInt(workValue \ 100)
                    workValue -= dd * 100L
                    HH = CInt(workValue)
                    Return New DateTime(yyyy, MM, dd, HH, mi, ss)
                Case 100000000000 To 999999999999
                    yyyy = CInt(workValue \ 100000000)
                    workValue -= yyyy * 100000000L
                    MM = CInt(workValue \ 1000000)
                    workValue -= MM * 1000000L
                    dd = CInt(workValue \ 10000)
                    workValue -= dd * 10000L
                    HH = CInt(workValue \ 100)
                    workValue -= HH * 100L
                    mi = CInt(workValue)
                    Return New DateTime(yyyy, MM, dd, HH, mi, ss)
                Case 10000000000000 To 99999999999999
                    yyyy = CInt(workValue \ 10000000000)
                    workValue -= yyyy * 10000000000
                    MM = CInt(workValue \ 100000000)
                    workValue -= MM * 100000000L
                    dd = CInt(workValue \ 1000000)
                    workValue -= dd * 1000000L
                    HH = CInt(workValue \ 10000)
                    workValue -= HH * 10000L
                    mi = CInt(workValue \ 100)
                    workValue -= mi * 100L
                    ss = CInt(workValue)
                    Return New DateTime(yyyy, MM, dd, HH, mi, ss)
            End Select

        Catch
            ' The DateTime constructor rejects impossible fields such as month 13 or 31 February
            ' by throwing, and that exception is turned into Nothing here.
            Return Nothing '重複
        End Try

        Return Nothing  '重複

    End Function

    ''' <summary>
    ''' 日付数値を和暦漢字へ変換する
    ''' </summary>
    Public Function DateNumberStringToWarekiKanji(ByVal value As String, Optional ByVal toType As WarekiKanjiType = WarekiKanjiType.NotSelected) As String
        ' Blank, non-numeric and zero input all return Nothing before any conversion.
        If IsNull(value) Then
            Return Nothing
        End If

        '数値判定
        If Not IsNumeric(value) Then
            Return Nothing
        End If

        Dim valueNumeric As Long = CLng(value)

        If valueNumeric = 0 Then
            Return Nothing
        End If


        ' With NotSelected, the string length rather than the numeric value picks the layout.
        ' "202403" has six characters, so it becomes ggyyMM, and DateNumberToDateTime turns 202403
        ' into 1 March 2024.
        If toType = WarekiKanjiType.NotSelected Then

            '入力された文字列長さで表示する数値を自動判定する
            Dim formatType As WarekiKanjiType
            Select Case value.Length
                Case 4
                    formatType = WarekiKanjiType.ggyy
                Case 6
                    formatType = WarekiKanjiType.ggyyMM
                Case 8
                    formatType = WarekiKanjiType.ggyyMMdd
                Case 10
                    formatType = WarekiKanjiType.ggyyMMddHH
                Case 14
                    formatType = WarekiKanjiType.ggyyMMddHHmmss
                Case Else
                    Return Nothing
            End Select

            Return DateTimeToWarekiKanji(DateNumberToDateTime(valueNumeric), formatType)

        Else

            ' With an explicit type, the string must be at least as long as that layout needs.
            ' Longer input is accepted because DateNumberToDateTime parses by digit count and only
            ' the requested fields are printed, so "20240305" with ggyy prints just era and year.
            ' A toType outside the enum keeps -1 and passes this check.
            Dim minStringLen As Integer = -1
            Select Case toType
                Case WarekiKanjiType.ggyy
                    minStringLen = 4 '数え年対応

                Case WarekiKanjiType.ggyyMM
                    minStringLen = 6 '数え年対応

                Case WarekiKanjiType.ggyyMMdd
                    minStringLen = 8 '数え年対応

                Case WarekiKanjiType.ggyyMMddHH
                    minStringLen = 10 '数え年対応

                Case WarekiKanjiType.ggyyMMddHHmmss
                    minStringLen = 14 '数え年対応

            End Select

            If value.Length < minStringLen Then
                Return Nothing
            End If

            Return DateTimeToWarekiKanji(DateNumberToDateTime(valueNumeric), toType)

        End If
    End Function
    ''' <summary>
    ''' 和暦漢字をDate型へ変換する
    ''' </summary>
    Public Function WarekiKanjiggyyMMddToDateTime(ByVal value As String) As Date
        ' Splits on 年, reads the first two characters as the era name and the rest as the era
        ' year, and converts them to a Gregorian year. It then rebuilds "yyyy/MM/dd" by turning 年
        ' and 月 into slashes and dropping 日, and parses that exactly. Any failure returns Nothing,
        ' which is Date.MinValue; this includes a missing 年, which leaves ary(1) out of range.
        Try
            Dim ary() As String = Split(value, "年")
            Dim era As String = Mid(ary(0), 1, 2)
            Dim eraY As Integer = CType(Mid(ary(0), 3), Integer)

            Dim y As Integer = JapaneseEra.GetYearFromNameAndEraYear(era, eraY)
            Dim work As String = String.Format("{0}年{1}", y, ary(1))
            Dim dateValue As Date = Date.ParseExact(work.Replace("年", "/").Replace("月", "/").Replace("日", ""), "yyyy/MM/dd", Nothing)
            Return dateValue

        Catch ex As Exception
            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' 和暦数値をDate型へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToDateTime(ByVal value As String) As Date
        ' Collapses the Nullable result to a plain Date, so a failed parse becomes Date.MinValue.
        Dim rtn As Date? = WarekiNumberStringToDateTimeNullable(value)
        If rtn Is Nothing Then
            Return Nothing
        End If
        Return rtn.Value
    End Function
    ''' <summary>
    ''' 和暦数値をDate?型へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToDateTimeNullable(ByVal value As String) As Date?

        ' Accepts 3, 5 or 7 characters: one era-code character, a two-digit era year, then an
        ' optional two-digit month and day. Missing parts default to "01", so a 3-character value
        ' means 1 January of that era year. value must not be Nothing, because Length is read
        ' before any check.
        Dim mm As String
        Dim dd As String
        Select Case value.Length
            Case 3
                mm = "01"
                dd = "01"
            Case 5
                mm = value.Substring(3, 2)
                dd = "01"
            Case 7
                mm = value.Substring(3, 2)
                dd = value.Substring(5, 2)
            Case Else
                Return Nothing
        End Select

        Dim yyyy As Integer = 0
        Try
            ' Any exception from the era-code lookup or from converting non-numeric year digits
            ' becomes Nothing.
            yyyy = JapaneseEra.GetYearFromEraCodeAndEraYear(value.Substring(0, 1), CType(value.Substring(1, 2), Integer))
        Catch ex As Exception
            Return Nothing
        End Try

        Dim workDate As Date
        Try
            ' The constructor checks month and day, so month "13" or day 30 in February returns
            ' Nothing. Non-numeric month or day text is also caught here.
            workDate = New Date(yyyy, CType(mm, Integer), CType(dd, Integer))
        Catch ex As Exception
            Return Nothing
        End Try

        '有効範囲内(ArgumentOutOfRangeException) かどうか
        Try
            '有効でない場合、例外が発生する
            JapaneseEra.GetEraCode(workDate)
            Return workDate
        Catch ex As ArgumentOutOfRangeException
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' 和暦数値を和暦英字へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToWarekiAlphabet(ByVal value As String) As String
        ' Defaults to zero padding.
        Return WarekiNumberStringToWarekiAlphabet(value, WarekiAlphabetFillType.ZeroFill)
    End Function
    ''' <summary>
    ''' 和暦数値を和暦英字へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToWarekiAlphabet(ByVal value As String, ByVal fillType As WarekiAlphabetFillType) As String
        ' Only the length is checked, not whether the date is valid.
        Dim workValue As String = value

        Select Case fillType
            Case WarekiAlphabetFillType.ZeroFill
                ' ZeroFill copies the digits as they are and inserts slashes, so a 7-character
                ' value becomes the English era name, year, "/", month, "/", day.
                Select Case workValue.Length
                    Case 3
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2)
                    Case 5
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2) & "/" & workValue.Substring(3, 2)
                    Case 7
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2) & "/" & workValue.Substring(3, 2) & "/" & workValue.Substring(5, 2)
                    Case Else
                        Return Nothing
                End Select
            Case WarekiAlphabetFillType.SpaceFill
                ' SpaceFill converts each two-digit chunk to Integer and left-pads it with spaces,
                ' so "05" becomes " 5". A chunk that is not digits makes CType throw instead of
                ' returning Nothing.
                Select Case workValue.Length
                    Case 3
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2)
                    Case 5
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2) & "/" & CType(workValue.Substring(3, 2), Integer).ToString.PadLeft(2)
                    Case 7
                        workValue = JapaneseEra.GetEnglishNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2) & "/" & CType(workValue.Substring(3, 2), Integer).ToString.PadLeft(2) & "/" & CType(workValue.Substring(5, 2), Integer).ToString.PadLeft(2)
                    Case Else
                        Return Nothing
                End Select
            Case Else
                ' A fillType outside the two enum values is rejected with an exception rather than
                ' Nothing.
                Throw New ArgumentOutOfRangeException("fillType")
        End Select
        Return workValue
    End Function
    ''' <summary>
    ''' 和暦数値を和暦漢字へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToWarekiKanji(ByVal value As String) As String
        Return WarekiNumberStringToWarekiKanji(value, WarekiKanjiFillType.ZeroFill)
    End Function
    ''' <summary>
    ''' 和暦数値を和暦漢字へ変換する
    ''' </summary>
    Public Function WarekiNumberStringToWarekiKanji(ByVal value As String, ByVal fillType As WarekiKanjiFillType) As String
        ' Uses the same slicing as the alphabet version, but the era name comes from
        ' GetNameFromEraCode and 年, 月 and 日 follow each part instead of slashes. The date itself
        ' is not validated.
        Dim workValue As String = value

        Select Case fillType
            Case WarekiKanjiFillType.ZeroFill
                Select Case workValue.Length
                    Case 3
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2) & "年"
                    Case 5
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2) & "年" & workValue.Substring(3, 2) & "月"
                    Case 7
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & workValue.Substring(1, 2) & "年" & workValue.Substring(3, 2) & "月" & workValue.Substring(5, 2) & "日"
                    Case Else
                        Return Nothing
                End Select
            Case WarekiKanjiFillType.SpaceFill
                ' SpaceFill turns "05" into " 5" through Integer conversion and PadLeft; chunks
                ' that are not digits throw.
                Select Case workValue.Length
                    Case 3
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2) & "年"
                    Case 5
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2) & "年" & CType(workValue.Substring(3, 2), Integer).ToString.PadLeft(2) & "月"
                    Case 7
                        Return JapaneseEra.GetNameFromEraCode(workValue.Substring(0, 1)) & CType(workValue.Substring(1, 2), Integer).ToString.PadLeft(2) & "年" & CType(workValue.Substring(3, 2), Integer).ToString.PadLeft(2) & "月" & CType(workValue.Substring(5, 2), Integer).ToString.PadLeft(2) & "日"
                    Case Else
                        Return Nothing
                End Select
            Case Else
                Throw New ArgumentOutOfRangeException("fillType")
        End Select
    End Function
    ''' <summary>
    ''' 和暦英字をDate?型へ変換する
    ''' </summary>
    Public Function WarekiAlphabetToDateTime(ByVal value As String, ByVal fillType As WarekiAlphabetFillType) As DateTime?

        ' ZeroFill expects fixed positions: era letter at 1, year at 2–3, month at 5–6 and day at
        ' 8–9, with the separators at 4 and 7 skipped and not checked. Lengths 3, 6 and 9
        ' therefore become era digit strings of 3, 5 and 7 characters.
        If fillType = WarekiAlphabetFillType.ZeroFill Then

            Select Case value.Length
                Case 3
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2)
                Case 6
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2) & Mid(value, 5, 2)
                Case 9
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2) & Mid(value, 5, 2) & Mid(value, 8, 2)
                Case Else
                    Return Nothing

            End Select
        ElseIf fillType = WarekiAlphabetFillType.SpaceFill Then

            ' SpaceFill reads the same positions but trims each chunk and zero-pads it, so " 5"
            ' becomes "05" and the rebuilt string matches the ZeroFill result.
            Select Case value.Length
                Case 3
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2).Trim.PadLeft(2, "0"c)
                Case 6
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2).Trim.PadLeft(2, "0"c) & Mid(value, 5, 2).Trim.PadLeft(2, "0"c)
                Case 9
                    value = JapaneseEra.GetEraCodeFromEnglishName(Mid(value, 1, 1)) & Mid(value, 2, 2).Trim.PadLeft(2, "0"c) & Mid(value, 5, 2).Trim.PadLeft(2, "0"c) & Mid(value, 8, 2).Trim.PadLeft(2, "0"c)
                Case Else
                    Return Nothing

            End Select
        Else
            Throw New ArgumentOutOfRangeException("fillType")
        End If

        ' The rebuilt era-digit string is validated by WarekiNumberStringToDateTimeNullable,
        ' including its era range check, so an impossible date returns Nothing.
        Return WarekiNumberStringToDateTimeNullable(value)

    End Function
End Module
End Namespace
