Imports System.IO
Imports System.Text
Imports GARTENIX.Valnemex.Common
Imports GARTENIX.Valnemex.Common.DateMethod

''' <summary>
''' 共通ライブラリ: 和暦変換(App.config の元号)、年齢、Shift_JIS 文字列、カウンタ、ファイル出力、DBパラメータ
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub 和暦の変換は元号の初日で切り替わる()
        ' The era changes on its first day: 2019-04-30 is still 平成31, and 2019-05-01 is 令和01.
        Assert.Equal("平成31年04月30日", DateMethod.DateTimeToWarekiKanji(#2019-04-30#))
        Assert.Equal("令和01年05月01日", DateMethod.DateTimeToWarekiKanji(#2019-05-01#))
        Assert.Equal("令和06年04月", DateMethod.DateTimeToWarekiKanji(#2024-04-01#, WarekiKanjiType.ggyyMM))
        ' The default number form is era code, two-digit year and month: 5 for 令和, 06, 04, giving
        ' "50604". The ggyyMMdd form of 2003-01-01 adds the day: 4, 15, 01, 01.
        Assert.Equal("50604", DateMethod.DateTimeToWarekiNumberString(#2024-04-01#))
        Assert.Equal("4150101", DateMethod.DateTimeToWarekiNumberString(#2003-01-01#, WarekiNumberStringType.ggyyMMdd))
        Assert.Equal("H15/01/01", DateMethod.DateTimeToWarekiAlphabet(#2003-01-01#))
        ' SpaceFill puts a space in place of the leading zero of the year and month.
        Assert.Equal("R 6/ 4", DateMethod.DateTimeToWarekiAlphabet(#2024-04-01#, WarekiAlphabetType.ggyyMM, WarekiAlphabetFillType.SpaceFill))
        ' A date before the earliest era in App.config has no era and throws.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() DateMethod.DateTimeToWarekiKanji(#1868-09-07#))
    End Sub

    <Fact>
    Public Sub 和暦数値の読み取りは不正な値をNothingにする()
        Assert.Equal(#2024-04-01#, DateMethod.WarekiNumberStringToDateTimeNullable("50604").Value)
        Assert.Equal(#2003-01-01#, DateMethod.WarekiNumberStringToDateTime("4150101"))
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("50613").HasValue)   '13月
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("90604").HasValue)   '元号コードなし
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("5060").HasValue)    '桁数
        ' The non-nullable version returns Date.MinValue for unreadable text, where the Nullable
        ' version returns Nothing.
        Assert.Equal(Date.MinValue, DateMethod.WarekiNumberStringToDateTime("x"))
        ' The parser reads space-filled text the same way DateTimeToWarekiAlphabet writes it.
        Assert.Equal(#2024-04-05#, DateMethod.WarekiAlphabetToDateTime("R 6/ 4/ 5", WarekiAlphabetFillType.SpaceFill).Value)
        Assert.False(DateMethod.WarekiAlphabetToDateTime("R06/13/01", WarekiAlphabetFillType.ZeroFill).HasValue)
        ' 平成01年01月08日 is the first day of 平成.
        Assert.Equal(#1989-01-08#, DateMethod.WarekiKanjiggyyMMddToDateTime("平成01年01月08日"))
    End Sub

    <Fact>
    Public Sub 和暦数値から和暦文字列への変換()
        Assert.Equal("令和06年04月", DateMethod.WarekiNumberStringToWarekiKanji("50604"))
        Assert.Equal("令和 6年 4月", DateMethod.WarekiNumberStringToWarekiKanji("50604", WarekiKanjiFillType.SpaceFill))
        ' Seven digits add the day, and the output is zero-filled with slashes.
        Assert.Equal("R06/04/01", DateMethod.WarekiNumberStringToWarekiAlphabet("5060401"))
        ' Text that is too short gives Nothing rather than an exception.
        Assert.Null(DateMethod.WarekiNumberStringToWarekiAlphabet("5060"))
        ' An undefined fill type throws instead of falling back to a default.
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() DateMethod.WarekiNumberStringToWarekiKanji("50604", CType(9, WarekiKanjiFillType)))
        Assert.Equal("令和06年03月05日", DateMethod.DateNumberStringToWarekiKanji("20240305"))
        ' A date number must have all eight digits, and seven gives Nothing.
        Assert.Null(DateMethod.DateNumberStringToWarekiKanji("2024030"))
    End Sub

    <Fact>
    Public Sub 日付数値の変換()
        ' By default only yyyyMMdd is kept, and the time is dropped.
        Assert.Equal(20240305L, DateMethod.DateTimeToDateNumber(#2024-03-05 14:07:09#))
        Assert.Equal(20240305140709L, DateMethod.DateTimeToDateNumber(#2024-03-05 14:07:09#, DateNumberType.yyyyMMddHHmmss))
        ' Date.MinValue maps to 0 rather than to 10101.
        Assert.Equal(0L, DateMethod.DateTimeToDateNumber(Date.MinValue))
        ' Twelve digits are read as yyyyMMddHHmm, with seconds set to 0.
        Assert.Equal(#2024-03-05 14:07:00#, DateMethod.DateNumberToDateTime(202403051407))
        ' A month of 13 gives Date.MinValue instead of throwing.
        Assert.Equal(Date.MinValue, DateMethod.DateNumberToDateTime(20241305))
    End Sub

    <Fact>
    Public Sub 年齢は誕生日当日に加算し前日基準では前日に加算する()
        ' With the CountAtBirthDay rule, the age rises on the birthday itself. The same person
        ' counts as 24 one day earlier under the PrevBirthDay rule.
        Assert.Equal(23, DateMethod.CalcAgeCountAtBirthDay(#2000-03-15#, #2024-03-14#))
        Assert.Equal(24, DateMethod.CalcAgeCountAtBirthDay(#2000-03-15#, #2024-03-15#))
        Assert.Equal(24, DateMethod.CalcAgeCountAtPrevBirthDay(#2000-03-15#, #2024-03-14#))
        ' In kazoe-doshi counting, someone born on 12-31 is 1 at birth and 2 on the next New
        ' Year's Day.
        Assert.Equal(2, DateMethod.CalcAgeKazoeDoshi(#2023-12-31#, #2024-01-01#))
        ' This is the earliest birthday that is still age 20 on 2024-04-01. Someone born
        ' 2003-04-01 turns 21 that day, so the answer is 04-02. Under the PrevBirthDay rule,
        ' someone born 04-02 already turns 21 on 04-01, so the answer moves to 04-03.
        Assert.Equal(#2003-04-02#, DateMethod.GetStartBirthDayCountAtBirthDay(#2024-04-01#, 20))
        Assert.Equal(#2003-04-03#, DateMethod.GetStartBirthDayCountAtPrevBirthDay(#2024-04-01#, 20))
        ' The wareki-string overload reads 5060401 as 2024-04-01. It gets 2003-04-02 and writes
        ' that back as 平成15, giving "4150402".
        Assert.Equal("4150402", DateMethod.GetStartBirthDayCountAtBirthDay("5060401", 20))
    End Sub

    <Fact>
    Public Sub ShiftJISのバイト数で切り出す()
        ' In Shift_JIS, A and B take one byte each and あ takes two, so the total is 4.
        Assert.Equal(4, StrMethod.LenB("ABあ"))
        ' Four bytes cover A and あ, which use 3 bytes, but would split い. The cut stops at a whole
        ' character, so 4 and 3 give the same result.
        Assert.Equal("Aあ", StrMethod.LeftBToChar("Aあい", 4))
        Assert.Equal("Aあ", StrMethod.LeftBToChar("Aあい", 3))
        ' Byte positions start at 1, so byte 2 is the start of あ, and byte 4 is the start of い.
        Assert.Equal("あい", StrMethod.MidB("Aあい", 2))
        Assert.Equal("い", StrMethod.MidB("Aあい", 4, 10))
        ' A length past the end returns the whole string.
        Assert.Equal("AB", StrMethod.LeftB("AB", 5))
    End Sub

    <Fact>
    Public Sub カウンタは最大値を超えず間隔と表示を守る()
        Dim c As New Tool.Count("処理", 10)
        c.ViewOption = 3
        c.AddCount()
        c.AddCount(20)          '最大値を超える分は無視
        c.AddCount(0)
        ' Only the first add counted. The add of 20 was dropped entirely rather than capped at 10,
        ' and 0 adds nothing.
        Assert.Equal(1, c.Value)
        ' ViewOption 3 shows the name, then "(value/max)", then a trailing space.
        Assert.Equal("処理  (1/10) ", c.Caption)
        c.Interval = 0          '0 は無視され 5 のまま
        ' With Interval 5, IsInterval is true at value 1, false at 5 and true again at 6.
        Assert.True(c.IsInterval)
        c.AddCount(4)
        Assert.False(c.IsInterval)
        c.AddCount()
        Assert.True(c.IsInterval)
        ' The third argument divides the maximum: 1000 / 50 gives 20. 10 / 50 gives 0, which is
        ' raised to 1.
        Assert.Equal(20, New Tool.Count("", 1000, 50).Interval)
        Assert.Equal(1, New Tool.Count("", 10, 50).Interval)
    End Sub

    <Fact>
    Public Sub 複数ファイル出力は同じファイルに追記し上限で閉じる()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim a As New FileInfo(Path.Combine(dir, "a.txt"))
        Dim w As New Tool.MultiFileWriter(1)
        w.GetStreamWriter(a).Write("あ")
        ' The same full path returns the same writer instance, even through a new FileInfo.
        Assert.Same(w.GetStreamWriter(a), w.GetStreamWriter(New FileInfo(Path.Combine(dir, "a.txt"))))
        w.GetStreamWriter(New FileInfo(Path.Combine(dir, "b.txt"))).Write("b")
        w.GetStreamWriter(New FileInfo(Path.Combine(dir, "c.txt"))).Write("c")   'a.txt は閉じられる
        w.GetStreamWriter(a).Write("い")                                           '開き直して追記
        w.Dispose()
        ' The bytes are the Shift_JIS codes for あ and い. They show that the file reopened after
        ' being closed was appended to rather than overwritten.
        Assert.Equal(New Byte() {&H82, &HA0, &H82, &HA2}, File.ReadAllBytes(a.FullName))
        ' After Dispose, no writer can be obtained.
        Assert.Throws(Of ObjectDisposedException)(Function() w.GetStreamWriter(a))
    End Sub

    <Fact>
    Public Sub DBパラメータはコマンドのプロバイダで作る()
        Dim cmd As New System.Data.SqlClient.SqlCommand
        ' The parameter is created through the command's own provider, here SqlClient, but it is
        ' not added to cmd.Parameters.
        Dim p As Common.DbParameter = Method.GetAndSetDbParameter(cmd, "@code", DbType.String, 10, "01")
        Assert.Equal("@code", p.ParameterName)
        Assert.Equal(10, p.Size)
        Assert.Equal("01", p.Value)
        Assert.Empty(cmd.Parameters)
        Dim d As Common.DbParameter = Method.GetAndSetDecimalDbParameter(cmd, 10, 2, 1.5D)
        Assert.Equal(DbType.Decimal, d.DbType)
        Assert.Equal(CByte(10), d.Precision)
        Assert.Equal(CByte(2), d.Scale)
        Dim o As Object = New Object
        ' For an object that is not COM, the release count is 0, and the ByRef variable is still
        ' set to Nothing.
        Assert.Equal(0, Method.MRComObject(o))
        Assert.Null(o)
    End Sub

    <Fact>
    Public Sub ダブルバッファリングは子孫のコントロールに設定する()
        Dim parent As New Panel
        Dim child As New Button
        parent.Controls.Add(child)
        Method.EnableDoubleBuffering(parent)
        ' DoubleBuffered is a protected property, so it is read by reflection. Only the child was
        ' set, and the control passed in was left unchanged.
        Dim prop As Reflection.PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.True(CBool(prop.GetValue(child)))
        Assert.False(CBool(prop.GetValue(parent)))
    End Sub

    <Fact>
    Public Sub チェックデジットは末尾から2と1の重みで求める()
        ' For 011011371, the digits times 2 and 1 from the end are 2, 7, 6, 1, 2, 0, 2, 1, 0,
        ' which sum to 21. For 011011304 the sum is 20. Both expected digits equal (10 − sum mod
        ' 10) mod 10.
        Assert.Equal("9", lofncCheckDigit("011011371"))
        Assert.Equal("0", lofncCheckDigit("011011304"))
    End Sub
End Class
