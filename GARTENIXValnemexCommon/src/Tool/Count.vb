' Tracks progress of a counted job up to Max and renders it as a caption with an estimated
' remaining time and/or "(value/max)". AddCount advances the count and records the start time on
' the first step. Caption derives the estimate from the elapsed time per completed step, and
' IsInterval tells callers when to refresh the display. Setting Max restarts both the count and
' the timing.
Namespace Tool
Public Class Count
    '@ カウント表示状況プロパティ(1.すべて 2.経過時間のみ 3.カウントのみ）
    Private m_Value, m_Max As Integer
    Private m_RestTime, m_StartTime As Object
    Private m_ViewOption As Integer
    Private m_Interval As Integer
    Private m_PreFix As String

    ''' <summary>
    '''   カウント処理を実施する間隔
    ''' </summary>
    Public Property Interval As Integer
        Get
            Return m_Interval
        End Get
        Set(ByVal Value As Integer)
            ' Zero is ignored, so IsInterval never divides by zero.
            If Value <> 0 Then m_Interval = Value
        End Set
    End Property

    ''' <summary>
    '''  カウント表示のPrefix
    ''' </summary>
    Public WriteOnly Property Prefix As String
        Set(ByVal Value As String)
            m_PreFix = Value
        End Set
    End Property

    ''' <summary>
    ''' 最大値
    ''' </summary>
    Public Property Max As Integer
        Get
            Return m_Max
        End Get
        Set(ByVal Value As Integer)
            m_Max = Value
            ' Changing Max restarts the run: the count, the start time and the last estimate are
            ' cleared.
            m_StartTime = DBNull.Value
            m_RestTime = DBNull.Value
            m_Value = 0
            If Value <> 0 Then m_Max = Value
        End Set
    End Property

    ''' <summary>
    ''' 現在値
    ''' </summary>
    Public ReadOnly Property Value As Integer
        Get
            Return m_Value
        End Get
    End Property

    ''' <summary>
    ''' カウント状況を取得する
    ''' </summary>
    Public ReadOnly Property Caption As String
        Get
            Dim stResult As String = m_PreFix & " "     ' (Prefix頭に空白追加)

            ' 経過秒数がある場合 
            If m_ViewOption = 1 Or m_ViewOption = 2 Then
                ' The estimate treats Value - 1 steps as finished. Max 100, Value 11 and 50 s
                ' elapsed give 50 × 90 / 10 = 450 s, shown as 450 \ 60 + 1 = 8 minutes, while 4000
                ' s shows as 1 hour 6 minutes. Until Value reaches 2 no estimate exists and no
                ' time text is added.
                Call setRestTime()

                If Not IsDBNull(m_RestTime) Then

                    If Convert.ToInt32(m_RestTime) > 0 Then
                        If Convert.ToInt32(m_RestTime) >= 3600 Then
                            stResult &= "残り " & CStr(Convert.ToInt32(m_RestTime) \ 3600) & " 時間 " & CStr((Convert.ToInt32(m_RestTime) Mod 3600) \ 60) & " 分"
                        ElseIf Convert.ToInt32(m_RestTime) >= 60 Then
                            stResult &= "残り " & CStr(Convert.ToInt32(m_RestTime) \ 60 + 1) & " 分"
                        Else
                            stResult &= "残り " & CStr(Convert.ToInt32(m_RestTime)) & " 秒"
                        End If
                    End If

                End If

            End If


            ' カウント表示がある場合
            If m_ViewOption = 1 Or m_ViewOption = 3 Then
                stResult &= " (" & CStr(m_Value) & "/" & CStr(m_Max) & ") "
            End If

            Return stResult
        End Get
    End Property

    ''' <summary>
    ''' キャプションの中身の設定
    ''' </summary>
    Public WriteOnly Property ViewOption As Integer
        Set(ByVal Value As Integer)
            ' Values outside 1 to 3 are ignored and the previous option stays.
            If Not (Value < 1 Or Value > 3) Then m_ViewOption = Value
        End Set
    End Property

    ''' <summary>
    '''  設定された間隔でTrue
    ''' </summary>
    Public ReadOnly Property IsInterval As Boolean
        Get
            ' True at values 1, 1 + Interval, 1 + 2 × Interval and so on, which is 1, 6, 11 with
            ' the default Interval of 5; false at 0.
            Return ((m_Value - 1) Mod m_Interval = 0)
        End Get
    End Property


    ''' <summary>
    '''  指定の数分、カウントを進める
    ''' </summary>
    ''' <param name="inlValue">カウントを進める数</param>
    Public Sub AddCount(Optional inlValue As Integer = 1)
        ' An increment below 1, or one that would pass Max, is dropped entirely rather than
        ' clamped.
        If inlValue >= 1 AndAlso m_Value + inlValue <= m_Max Then
            m_Value += inlValue
            ' Timing starts at the first accepted step, not at construction.
            If IsDBNull(m_StartTime) Then m_StartTime = Now()
        End If
    End Sub

    ''' <summary>
    ''' 残処理時間を推定
    ''' </summary>
    Private Sub setRestTime()
        If (m_Value - 1) > 0 Then
            m_RestTime = DateDiff("s", m_StartTime, Now()) * (CDec(m_Max - (m_Value - 1)) / CDec(m_Value - 1))
        End If
    End Sub
    Public Sub New()
        m_StartTime = DBNull.Value
        m_RestTime = DBNull.Value
        m_Value = 0
        m_ViewOption = 1
        m_Interval = 5
        m_PreFix = ""
    End Sub

    ''' <summary>
    '''   コンストラクタ
    ''' </summary>
    ''' <param name="Prefix">カウント状況の前に表示する文字列</param>
    ''' <param name="Max">最大値</param>
    Public Sub New(ByVal Prefix As String, ByVal Max As Integer)
        Me.New()
        Me.Prefix = Prefix
        Me.Max = Max
    End Sub


    ''' <summary>
    '''  コンストラクタ
    ''' </summary>
    ''' <param name="AutoSetKankakuParameter">SetKankakuで設定する値(Max値の中から指定の個数になるようにカウント間隔が自動調整されます。</param>
    Public Sub New(ByVal Prefix As String, ByVal Max As Integer, ByVal AutoSetKankakuParameter As Integer)
        Me.New(Prefix, Max)
        If AutoSetKankakuParameter > 0 Then
            ' Splits Max into about the requested number of refreshes: Max 1000 with 20 gives
            ' Interval 50, and Max 10 with 20 gives 0, which is raised to 1.
            If Max \ AutoSetKankakuParameter > 0 Then
                Interval = Max \ AutoSetKankakuParameter
            Else
                Interval = 1
            End If
        End If
    End Sub
End Class
End Namespace
