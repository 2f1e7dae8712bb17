Namespace DateMethod
Partial Public Module DateMethod
    ''' <summary>
    ''' 和暦漢字出力形式
    ''' </summary>
    Public Enum WarekiKanjiType As Integer
        ''' <summary>
        ''' 自動判断
        ''' </summary>
        NotSelected = 0
        ''' <summary>
        ''' Date型→日付数値 ggyy   （数え年対応）
        ''' </summary>
        ggyy = 1
        ''' <summary>
        ''' Date型→日付数値 ggyyMM  （数え年対応）
        ''' </summary>
        ggyyMM = 2
        ''' <summary>
        ''' Date型→日付数値 ggyyMMdd（数え年対応）
        ''' </summary>
        ggyyMMdd = 3
        ''' <summary>
        ''' Date型→日付数値 ggyyMMddHH （数え年対応）
        ''' </summary>
        ggyyMMddHH = 4
        ''' <summary>
        ''' Date型→日付数値 ggyyMMddHHmmss（数え年対応）
        ''' </summary>
        ggyyMMddHHmmss = 5
    End Enum

    ''' <summary>
    ''' 和暦英字出力形式
    ''' </summary>
    Public Enum WarekiAlphabetType As Integer
        ''' <summary>
        ''' Date型→日付数値 ggyy   （数え年対応）
        ''' </summary>
        ggyy = 0
        ''' <summary>
        ''' Date型→日付数値 ggyyMM  （数え年対応）
        ''' </summary>
        ggyyMM = 1
        ''' <summary>
        ''' Date型→日付数値 ggyyMMdd（数え年対応）
        ''' </summary>
        ggyyMMdd = 2
    End Enum

    ''' <summary>
    ''' 日付数値出力形式
    ''' </summary>
    Public Enum DateNumberType As Integer
        ''' <summary>
        ''' Date型→日付数値 yyyyMM
        ''' </summary>
        yyyyMM = 0
        ''' <summary>
        ''' Date型→日付数値 yyyyMMdd
        ''' </summary>
        yyyyMMdd = 1
        ''' <summary>
        ''' Date型→日付数値 yyyyMMddHH
        ''' </summary>
        yyyyMMddHH = 2
        ''' <summary>
        ''' Date型→日付数値 yyyyMMddHHmmss
        ''' </summary>
        yyyyMMddHHmmss = 3
    End Enum

    ''' <summary>
    ''' 和暦漢字出力形式
    ''' </summary>
    Public Enum WarekiNumberStringType As Integer
        ''' <summary>
        ''' Date型→和暦数値 ggyy
        ''' </summary>
        ggyy = 0
        ''' <summary>
        ''' Date型→和暦数値 ggyyMM
        ''' </summary>
        ggyyMM = 1
        ''' <summary>
        ''' Date型→和暦数値 ggyyMMdd
        ''' </summary>
        ggyyMMdd = 2

    End Enum

    ''' <summary>
    ''' 和暦英字パディング形式
    ''' </summary>
    Public Enum WarekiAlphabetFillType As Integer
        ''' <summary>
        ''' Two-digit fields keep leading zeros, for example year 1 and month 5 become "01/05".
        ''' </summary>
        ZeroFill = 0
        ''' <summary>
        ''' Leading zeros become spaces, as in " 1/ 5". DateTimeToWarekiAlphabet pads with spaces
        ''' for any value other than ZeroFill, while the string conversions throw for undefined
        ''' values.
        ''' </summary>
        SpaceFill = 1
    End Enum

    ''' <summary>
    ''' 和暦漢字パディング形式
    ''' </summary>
    Public Enum WarekiKanjiFillType As Integer
        ''' <summary>
        ''' Kanji form with leading zeros kept, such as "01年05月".
        ''' </summary>
        ZeroFill = 0
        ''' <summary>
        ''' Kanji form with leading zeros replaced by spaces, such as " 1年 5月". The string
        ''' conversions throw for undefined values.
        ''' </summary>
        SpaceFill = 1
    End Enum
End Module
End Namespace
