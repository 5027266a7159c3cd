' The normal endorsements that the image viewer of the citation entry (013) and the case and scan
' screens (010) print on a filed page: the court's configured endorsements are the rows of
' tblDocumentEndorsement that belong to no document; the endorsements stamped on a page are its
' own rows there (DocumentEndorsements).
Imports System.IO

Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        ''' <summary>The court's configured endorsements; Nothing when none is configured.</summary>
        Public ReadOnly Property NormalEndorsements As List(Of cEndorsement)
            Get
                Dim lEndorsements As New cEndorsements(DataLayer.DataBase, Me)
                lEndorsements.LoadBySQL("SELECT * FROM tblDocumentEndorsement WHERE DocumentID IS NULL OR DocumentID = 0 ORDER BY DocumentEndorsementID")
                If lEndorsements.Count = 0 Then Return Nothing
                Return lEndorsements.ToList
            End Get
        End Property

    End Class

    Partial Public Class cDocument

        ''' <summary>Whether normal endorsements have been stamped on the page.</summary>
        Public ReadOnly Property HasNormalDocumentEndorsements As Boolean
            Get
                Return Not IsNew AndAlso DocumentEndorsements.Count > 0
            End Get
        End Property

        ''' <summary>Whether the page's endorsements can be taken off: it has some, and the image from before them is kept.</summary>
        Public ReadOnly Property HasRemovableNormalEndorsements As Boolean
            Get
                Return HasNormalDocumentEndorsements AndAlso OriginalDocumentImage IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Prints the endorsements (the court's normal ones when Nothing) on the page, one line
        ''' each, records them as the page's endorsements and marks the image stamped; pSave
        ''' stores the page and its endorsements now.
        ''' </summary>
        Public Sub ApplyNormalEndorsements(Optional ByVal pEndorsements As List(Of cEndorsement) = Nothing, Optional ByVal pSave As Boolean = True)
            If pEndorsements Is Nothing AndAlso TypeOf GlobalClass Is cGlobal Then pEndorsements = DirectCast(GlobalClass, cGlobal).NormalEndorsements
            If pEndorsements Is Nothing OrElse pEndorsements.Count = 0 Then Exit Sub
            Dim lImage As MemoryStream = ImageStream
            If lImage Is Nothing Then Exit Sub
            If OriginalDocumentImage Is Nothing Then CreateOriginalImage()
            DocumentImage = Imprint(lImage.ToArray, String.Join(vbCrLf, pEndorsements.Select(Function(e) e.EndorsementText)))
            DisposeOfImageStream()
            ImageStamped = True
            For Each lEndorsement As cEndorsement In pEndorsements
                DocumentEndorsements.CreateNew().EndorsementText = lEndorsement.EndorsementText
            Next
            If pSave Then Save()
        End Sub

    End Class

End Namespace
