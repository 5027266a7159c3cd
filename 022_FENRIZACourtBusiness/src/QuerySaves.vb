' A report's saved answers and signatures (query saves) as the main program's (010) report
' screens keep them: finalized with the report, checked against the query's fields, filled from a
' multi-print run's chosen items (and which fields are multi-print), signed with a signature
' image, and found by document or event.
Imports System.Drawing

Namespace FENRIZA.Court.Business

    Partial Public Class cQueryFields
        ''' <summary>Whether the field is printed for several items (multi-print): it names a multi-print field, or another field names it.</summary>
        Public Function HasMultiPrintQueryFieldID(ByVal pQueryFieldID As Integer) As Boolean
            Return Me.Any(Function(f) f.MultiPrintQueryFieldID = pQueryFieldID OrElse (f.QueryFieldID = pQueryFieldID AndAlso f.MultiPrintQueryFieldID > 0))
        End Function
    End Class

    Partial Public Class cQuerySaves
        ''' <summary>Stores the answers with the finalized report.</summary>
        Public Sub FinalizeQuerySaves()
            For Each lSave As cQuerySave In Items.Where(Function(s) Not s.IsDeleted).ToList
                lSave.Save()
            Next
        End Sub
    End Class

    Partial Public Class cQuerySaveHeader

        ''' <summary>Whether the saved answers no longer fit the query: an answer of a field the query lost, or a field without an answer.</summary>
        Public ReadOnly Property QuerySaves_QueryFields_Mismatch As Boolean
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lQuery As cQuery = If(lGlobals Is Nothing, Nothing, lGlobals.Queries.GetByID(QueryID))
                If lQuery Is Nothing Then Return False
                Dim lSaved As List(Of Integer) = QuerySaves.Where(Function(s) Not s.IsDeleted AndAlso s.QueryFieldID > 0).Select(Function(s) s.QueryFieldID).ToList
                Dim lFields As List(Of Integer) = lQuery.QueryFields.Select(Function(f) f.QueryFieldID).ToList
                Return lSaved.Any(Function(i) Not lFields.Contains(i)) OrElse lFields.Any(Function(i) Not lSaved.Contains(i))
            End Get
        End Property

        ''' <summary>Keeps the items a multi-print run chose for each query field (the key) as that field's answer: their IDs, comma separated.</summary>
        Public Sub SetValuesFromMultiPrintAllList(ByVal pList As SortedList(Of Integer, List(Of FENRIZABaseClassItem)))
            If pList Is Nothing Then Exit Sub
            For Each lEntry As KeyValuePair(Of Integer, List(Of FENRIZABaseClassItem)) In pList
                Dim lSave As cQuerySave = QuerySaves.FirstOrDefault(Function(s) Not s.IsDeleted AndAlso s.QueryFieldID = lEntry.Key)
                If lSave Is Nothing Then
                    lSave = QuerySaves.CreateNew
                    lSave.QueryFieldID = lEntry.Key
                    lSave.QueryID = QueryID
                End If
                lSave.EnteredValue = String.Join(",", If(lEntry.Value, New List(Of FENRIZABaseClassItem)).Select(Function(i) i.ID))
            Next
        End Sub

        ''' <summary>Signs with the image each answer that expects a signature and is not signed yet (of that party, or of none); True when any was signed.</summary>
        Public Function ApplyImageToQuerySaves(ByVal pImage As Image, ByVal pPartyID As Integer) As Boolean
            Dim lBytes As Byte()
            Using lPng As New IO.MemoryStream
                pImage.Save(lPng, Imaging.ImageFormat.Png)
                lBytes = lPng.ToArray
            End Using
            Dim lSigned As Boolean = False
            For Each lSave As cQuerySave In QuerySaves.Where(Function(s) Not s.IsDeleted AndAlso Not String.IsNullOrEmpty(s.ExpectedSignature) AndAlso s.SignedDate = Date.MinValue AndAlso (s.PartyID <= 0 OrElse s.PartyID = pPartyID)).ToList
                lSave.Signature = lBytes
                lSave.PartyID = pPartyID
                lSave.SignedDate = _DB.GetCurrentDateTime
                lSave.Save()
                lSigned = True
            Next
            Return lSigned
        End Function

        ''' <summary>The saved report that the document was printed from; 0 when there is none.</summary>
        Public Shared Function GetQSHIDByDocumentID(ByVal pDocument As cDocument) As Integer
            If pDocument Is Nothing OrElse pDocument.IsNew Then Return 0
            Return CIntFromObj(Scalar(pDocument._DB, "SELECT MAX(QuerySaveHeaderID) FROM tblQuerySaveHeader WHERE DocumentID = @DocumentID", "@DocumentID", pDocument.DocumentID))
        End Function

    End Class

    Partial Public Class cQuerySaveHeaders
        ''' <summary>The saved report of that ID (QuerySaveHeaderID), as the report code takes up a case's; Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pQuerySaveHeaderID As Integer) As cQuerySaveHeader
            Get
                Return GetByID(pQuerySaveHeaderID)
            End Get
        End Property

        ''' <summary>Loads the saved reports of the query for the case's hearing of that event.</summary>
        Public Sub LoadByQueryIDCaseIDEventID(ByVal pQueryID As Integer, ByVal pCaseID As Integer, ByVal pEventID As Integer)
            Dim lDB As FENRIZADataBase = DB(_DB)
            LoadBySQL("SELECT * FROM tblQuerySaveHeader WHERE QueryID = @QueryID AND CaseID = @CaseID AND EventID = @EventID ORDER BY QuerySaveHeaderID", lDB.Param("@QueryID", pQueryID), lDB.Param("@CaseID", pCaseID), lDB.Param("@EventID", pEventID))
        End Sub
    End Class

End Namespace
