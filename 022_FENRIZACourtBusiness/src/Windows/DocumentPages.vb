' What the main program's (010) image screens call of a record's documents: deleting them all,
' and keeping their page sequences in order when pages are inserted, moved or cut out.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocuments

        ''' <summary>Tells a screen how far stamping the images has come (text, pages done).</summary>
        Public Event NowStamping(ByVal pText As String, ByVal pIncrement As Integer, ByVal e As EventArgs)

        ''' <summary>Deletes every document of the list (their rows at once) and empties it.</summary>
        Public Sub DeleteAll()
            For Each lDocument As cDocument In Items.ToList
                lDocument.Delete(True)
            Next
            Clear()
        End Sub

        ''' <summary>Moves the pages of the document from pStartPageSequence on one page further back (to make room), storing them.</summary>
        Public Sub IncrementPageSequencesStartingAt(ByVal pDocumentSequence As Integer, ByVal pStartPageSequence As Integer)
            For Each lDocument As cDocument In Items.Where(Function(d) Not d.IsDeleted AndAlso d.DocumentSequence = pDocumentSequence AndAlso d.PageSequence >= pStartPageSequence).ToList
                lDocument.PageSequence += 1
                If Not lDocument.IsNew Then lDocument.Save()
            Next
        End Sub

        ''' <summary>Swaps two pages of the document; with pSave both are stored.</summary>
        Public Sub SwitchPageSequence(ByVal pDocumentSequence As Integer, ByVal pOldPageSequence As Integer, ByVal pNewPageSequence As Integer, ByVal pSave As Boolean)
            Dim lOld As cDocument = GetByDocumentSequencePageSequence(pDocumentSequence, pOldPageSequence)
            Dim lNew As cDocument = GetByDocumentSequencePageSequence(pDocumentSequence, pNewPageSequence)
            If lOld Is Nothing OrElse lNew Is Nothing OrElse lOld Is lNew Then Exit Sub
            lOld.PageSequence = pNewPageSequence
            lNew.PageSequence = pOldPageSequence
            If pSave Then
                lOld.Save()
                lNew.Save()
            End If
        End Sub

        ''' <summary>Numbers the pages of each document 1, 2, ... in their order, closing gaps left by pages taken out, and stores the changed ones.</summary>
        Public Sub VerifyPageSequence()
            For Each lGroup In Items.Where(Function(d) Not d.IsDeleted).GroupBy(Function(d) d.DocumentSequence)
                Dim lPage As Integer = 0
                For Each lDocument As cDocument In lGroup.OrderBy(Function(d) d.PageSequence).ToList
                    lPage += 1
                    If lDocument.PageSequence <> lPage Then
                        lDocument.PageSequence = lPage
                        If Not lDocument.IsNew Then lDocument.Save()
                    End If
                Next
            Next
        End Sub

    End Class

End Namespace
