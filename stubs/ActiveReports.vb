' 代替: GrapeCity ActiveReports (セクションレポートの帳票エンジンとビューア) と DDCssLib のスタイルシート。
' 帳票エンジンは作り直さない。REP_ITIRAN2 のコードが動き、その出力をページに並べるだけの簡易な代わり。
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace DDCssLib
    Public Class StyleSheetRule
        Public ReadOnly Property Text As String
        Public ReadOnly Property Name As String
        Public Sub New(ByVal text As String, ByVal name As String, Optional ByVal basedOn As String = "")
            Me.Text = text
            Me.Name = name
        End Sub
    End Class
End Namespace

Namespace GrapeCity.ActiveReports.Document.Section
    Public Enum PageOrientation
        [Default] = 0
        Portrait = 1
        Landscape = 2
    End Enum
End Namespace

Namespace GrapeCity.ActiveReports.Document
    ''' <summary>
    ''' レポートが並べた1ページ分の文字と罫線(単位はインチ)
    ''' </summary>
    Public Class Page
        Public ReadOnly Property Texts As New List(Of PageText)
        Public ReadOnly Property Lines As New List(Of PageLine)
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class PageText
        Public Property Text As String
        Public Property Bounds As RectangleF
        Public Property Style As String
        Public Property Name As String
    End Class

    Public Class PageLine
        Public Property Start As PointF
        Public Property [End] As PointF
        Public Property Weight As Single
    End Class

    Public Class SectionDocument
        Public ReadOnly Property Pages As New List(Of Page)
    End Class
End Namespace

Namespace GrapeCity.ActiveReports
    Public Class Margins
        Public Property Left As Single = 1.0!
        Public Property Right As Single = 1.0!
        Public Property Top As Single = 1.0!
        Public Property Bottom As Single = 1.0!
    End Class

    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins
        Public Property PaperHeight As Single = 11.0!
        Public Property PaperWidth As Single = 8.5!
        Public Property PaperKind As Printing.PaperKind = Printing.PaperKind.Letter
        Public Property Orientation As Document.Section.PageOrientation
    End Class

    Public Class SectionReport
        Implements ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            Public Property EOF As Boolean = True
        End Class

        Public Event ReportStart As EventHandler
        Public Event FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs)
        Public Event ReportEnd As EventHandler

        Public ReadOnly Property PageSettings As New PageSettings
        Public Property MasterReport As Boolean
        Public Property PrintWidth As Single
        Public ReadOnly Property Sections As New List(Of Section)
        Public ReadOnly Property StyleSheet As New List(Of DDCssLib.StyleSheetRule)
        Public ReadOnly Property PageNumber As Integer
            Get
                Return Document.Pages.Count
            End Get
        End Property
        Public Property Document As New Document.SectionDocument

        Private _y As Single

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' レポートを実行し、各セクションを順にページへ並べる
        ''' </summary>
        Public Sub Run(Optional ByVal syncDocument As Boolean = False)
            Document = New Document.SectionDocument
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Dim header As Section = Find(Of PageHeader)()
            Dim footer As Section = Find(Of PageFooter)()
            ' 最初のデータ行は、各セクションの書式設定より前に取得する
            Dim args As FetchEventArgs = Fetch()
            NewPage(header, Find(Of ReportHeader)())
            Do Until args.EOF
                Lay(Find(Of Detail)(), header, footer)
                args = Fetch()
            Loop
            Lay(Find(Of ReportFooter)(), header, footer)
            EndPage(footer)
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Private Function Fetch() As FetchEventArgs
            Dim args As New FetchEventArgs
            RaiseEvent FetchData(Me, args)
            Return args
        End Function

        Private Function Find(Of T As Section)() As Section
            Return Sections.Find(Function(s) TypeOf s Is T)
        End Function

        Private ReadOnly Property PageSize As SizeF
            Get
                Dim w As Single = PageSettings.PaperWidth, h As Single = PageSettings.PaperHeight
                If PageSettings.PaperKind = Printing.PaperKind.A4 Then w = 8.27! : h = 11.69!
                If PageSettings.Orientation = ActiveReports.Document.Section.PageOrientation.Landscape Then Return New SizeF(Math.Max(w, h), Math.Min(w, h))
                Return New SizeF(Math.Min(w, h), Math.Max(w, h))
            End Get
        End Property

        Private Sub NewPage(ByVal header As Section, Optional ByVal reportHeader As Section = Nothing)
            Document.Pages.Add(New Document.Page With {.Width = PageSize.Width, .Height = PageSize.Height})
            _y = PageSettings.Margins.Top
            Place(reportHeader)
            Place(header)
        End Sub

        Private Sub EndPage(ByVal footer As Section)
            If footer Is Nothing Then Return
            _y = PageSize.Height - PageSettings.Margins.Bottom - footer.Height
            Place(footer)
        End Sub

        Private Sub Lay(ByVal section As Section, ByVal header As Section, ByVal footer As Section)
            If section Is Nothing Then Return
            section.OnFormat(Me)
            Dim footerHeight As Single = If(footer Is Nothing, 0!, footer.Height)
            If _y + section.Height > PageSize.Height - PageSettings.Margins.Bottom - footerHeight Then
                EndPage(footer)
                NewPage(header)
            End If
            Place(section, False)
        End Sub

        Private Sub Place(ByVal section As Section, Optional ByVal format As Boolean = True)
            If section Is Nothing Then Return
            If format Then section.OnFormat(Me)
            Dim page As Document.Page = Document.Pages(Document.Pages.Count - 1)
            Dim x As Single = PageSettings.Margins.Left
            For Each c As ARControl In section.Controls
                If TypeOf c Is Line Then
                    Dim l As Line = DirectCast(c, Line)
                    page.Lines.Add(New Document.PageLine With {.Start = New PointF(x + l.X1, _y + l.Y1), .End = New PointF(x + l.X2, _y + l.Y2), .Weight = l.LineWeight})
                Else
                    page.Texts.Add(New Document.PageText With {.Text = c.Text, .Style = c.Style, .Name = c.Name,
                                   .Bounds = New RectangleF(x + c.Left, _y + c.Top, c.Width, c.Height)})
                End If
            Next
            _y += section.Height
        End Sub
    End Class
End Namespace

Namespace GrapeCity.ActiveReports.SectionReportModel
    Public MustInherit Class Section
        Public Event Format As EventHandler
        Public ReadOnly Property Controls As New ControlCollection
        Public Property Height As Single
        Public Property Name As String
        ''' <summary>
        ''' CanGrow is stored but never read here. ActiveReports grows a section to fit its text,
        ''' while this stub always uses the fixed Height, so extra text never pushes later sections
        ''' down.
        ''' </summary>
        Public Property CanGrow As Boolean = True
        Public Property KeepTogether As Boolean
        Friend Sub OnFormat(ByVal sender As Object)
            RaiseEvent Format(sender, EventArgs.Empty)
        End Sub
    End Class

    Public Class ControlCollection
        Inherits List(Of ARControl)
        Public Overloads Sub AddRange(ByVal controls() As ARControl)
            MyBase.AddRange(controls)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class
    Public Class PageHeader
        Inherits Section
    End Class
    Public Class Detail
        Inherits Section
    End Class
    Public Class PageFooter
        Inherits Section
    End Class
    Public Class ReportFooter
        Inherits Section
    End Class

    Public MustInherit Class ARControl
        Implements ISupportInitialize
        Public Property Height As Single
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Name As String
        Public Property Text As String
        Public Property Style As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits ARControl
        Public Property HyperLink As String
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Property CanGrow As Boolean = True
    End Class

    Public Class Line
        Inherits ARControl
        Public Property LineWeight As Single = 1.0!
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
    End Class
End Namespace

Namespace GrapeCity.ActiveReports.Viewer.Win
    ''' <summary>
    ''' 文書のページを上から順に描くビューア
    ''' </summary>
    Public Class Viewer
        Inherits ScrollableControl
        ''' <summary>
        ''' Pages are drawn one below another at a fixed 72 pixels per inch, without the zoom,
        ''' toolbar, page navigation or printing that the ActiveReports viewer offers.
        ''' </summary>
        Private Const Dpi As Single = 72.0!
        Private _document As Document.SectionDocument

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public Property Document As Document.SectionDocument
            Get
                Return _document
            End Get
            Set(ByVal value As Document.SectionDocument)
                _document = value
                Dim h As Single = 0
                Dim w As Single = 0
                For Each p As Document.Page In value.Pages
                    h += (p.Height + 0.2!) * Dpi
                    w = Math.Max(w, p.Width * Dpi)
                Next
                AutoScrollMinSize = New Size(CInt(w) + 20, CInt(h) + 20)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(AutoScrollPosition.X + 10, AutoScrollPosition.Y + 10)
            Dim top As Single = 0
            For Each p As Document.Page In _document.Pages
                g.FillRectangle(Brushes.White, 0, top, p.Width * Dpi, p.Height * Dpi)
                For Each l As Document.PageLine In p.Lines
                    Using pen As New Pen(Color.Black, Math.Max(1.0!, l.Weight / 2))
                        g.DrawLine(pen, l.Start.X * Dpi, top + l.Start.Y * Dpi, l.End.X * Dpi, top + l.End.Y * Dpi)
                    End Using
                Next
                For Each t As Document.PageText In p.Texts
                    DrawText(g, t, top)
                Next
                top += (p.Height + 0.2!) * Dpi
            Next
        End Sub

        Private Sub DrawText(ByVal g As Graphics, ByVal t As Document.PageText, ByVal top As Single)
            Dim size As Single = 10
            ' Only font-size, right or center alignment and nowrap are read from the style. Font
            ' family, weight and color are ignored, so all text is drawn in a black generic serif
            ' font, unlike ActiveReports, which applies the full style.
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(If(t.Style, ""), "font-size:\s*([\d.]+)pt")
            If m.Success Then size = CSng(Val(m.Groups(1).Value))
            Using f As New Font(FontFamily.GenericSerif, size * 0.75!)
                Using sf As New StringFormat
                    If If(t.Style, "").Contains("text-align: right") Then sf.Alignment = StringAlignment.Far
                    If If(t.Style, "").Contains("text-align: center") Then sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Far
                    If If(t.Style, "").Contains("white-space: nowrap") Then sf.FormatFlags = StringFormatFlags.NoWrap
                    Dim r As New RectangleF(t.Bounds.X * Dpi, top + t.Bounds.Y * Dpi, t.Bounds.Width * Dpi, t.Bounds.Height * Dpi)
                    g.DrawString(t.Text, f, Brushes.Black, r, sf)
                End Using
            End Using
        End Sub
    End Class
End Namespace
