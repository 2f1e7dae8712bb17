''' <summary>
''' 一覧表のプレビュー
''' </summary>
Friend Class frm_Preview
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 表示する帳票の文書
    ''' </summary>
    Public Property ARDocument As GrapeCity.ActiveReports.Document.SectionDocument
        Get
            ' The form keeps no copy of the document: both reading and setting go straight to
            ' Viewer1, which shows whatever document it is given.
            Return Viewer1.Document
        End Get
        Set(ByVal value As GrapeCity.ActiveReports.Document.SectionDocument)
            Viewer1.Document = value
        End Set
    End Property
End Class
