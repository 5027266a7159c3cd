' The records that hold images (dockets, notes, e-filed documents...) as the main program's (010)
' image screens use them: a record's table and ID through IImageClass, pasting pages copied from
' a docket into a note, counting pages without the bad ones, and the kinds of e-filed entries.
Namespace FENRIZA.Court.Business

    ''' <summary>An image record is a business object: screens file pages under its table and ID.</summary>
    Partial Public Interface IImageClass
        Inherits IPTGBaseClassItem
    End Interface

    ''' <summary>Whether pages marked as bad images are counted.</summary>
    Public Enum eBadImage
        Include = 0
        Exclude = 1
    End Enum

    ''' <summary>What an e-filed entry holds (cEfileDocument.Type).</summary>
    Public Enum eImageOrText
        Image = 0
        Text = 1
    End Enum

    Partial Public Class cEfileDocument
        ''' <summary>The kinds of e-filed entry (Type): an image, a text, or the legal description of a parcel.</summary>
        Public Enum eDocType
            Image = eImageOrText.Image
            Text = eImageOrText.Text
            Legal = 2
        End Enum
    End Class

    Partial Public Class cDocuments

        ''' <summary>The pages, without the bad images when pBadImage says Exclude.</summary>
        Public Overloads Function Count(ByVal pBadImage As eBadImage) As Integer
            Return Items.Where(Function(d) Not d.IsDeleted AndAlso (pBadImage = eBadImage.Include OrElse Not d.BadImage)).Count()
        End Function

        ''' <summary>
        ''' Copies the pages of document pFromDocSequence of the docket pFromCaseDocketID into the
        ''' record that holds the list: as a new document, appended to or in place of document
        ''' pToDocSequence, or before it (pMode: NewDocument, Append, Replace/ReplaceAll, InsertBefore).
        ''' </summary>
        Public Sub PasteImages(ByVal pFromCaseDocketID As Integer, ByVal pFromDocSequence As Integer, ByVal pToDocSequence As Integer, ByVal pMode As String)
            Dim lSource As New cCaseDocket(_DB)
            If ParentItem Is Nothing OrElse lSource.Load(pFromCaseDocketID) = 0 Then Exit Sub
            Dim lPages As List(Of cDocument) = lSource.Documents.Where(Function(d) d.DocumentSequence = pFromDocSequence).OrderBy(Function(d) d.PageSequence).ToList
            Dim lTarget As Integer = pToDocSequence
            Select Case pMode
                Case "NewDocument"
                    lTarget = GetNextDocSequence()
                Case "Replace", "ReplaceAll"
                    For Each lOld As cDocument In Items.Where(Function(d) d.DocumentSequence = pToDocSequence).ToList
                        lOld.Delete(True)
                        Remove(lOld)
                    Next
                Case "InsertBefore"
                    For Each lLater As cDocument In Items.Where(Function(d) d.DocumentSequence >= pToDocSequence).ToList
                        lLater.DocumentSequence += 1
                        lLater.Save()
                    Next
            End Select
            Dim lNext As Integer = Items.Where(Function(d) d.DocumentSequence = lTarget).Select(Function(d) d.PageSequence).DefaultIfEmpty(0).Max
            For Each lPage As cDocument In lPages
                Dim lCopy As cDocument = CreateNew()
                lPage.CopyTo(lCopy, "DocumentID", "SourceTableName", "SourceTableID", "DocumentSequence", "PageSequence", "DocumentPath", "eRecordID")
                lCopy.SourceTableName = ParentItem.GetTableName
                lCopy.SourceTableID = ParentItem.ID
                lCopy.DocumentSequence = lTarget
                lNext += 1
                lCopy.PageSequence = lNext
                lCopy.Save()
            Next
        End Sub

    End Class

    Partial Public Class cCaseNote
        ''' <summary>Attaches pages copied from a docket to the note (see cDocuments.PasteImages) and stores it.</summary>
        Public Sub PasteImages(ByVal pFromCaseDocketID As Integer, ByVal pFromDocSequence As Integer, ByVal pToDocSequence As Integer, ByVal pMode As String)
            Documents.PasteImages(pFromCaseDocketID, pFromDocSequence, pToDocSequence, pMode)
            DocumentCount = Documents.Count
            Save()
        End Sub
    End Class

End Namespace
