' The lookup groups that 010's search, plea and judgement-term screens list (a group's active
' lookups in display order), with the "(All)" row they put first, the rows a user may use, and the
' table a combo box binds to (Code, Description).
Namespace FENRIZA.Court.Business

    Partial Public Class cLookups

        Private Function Group(ByVal pLookupGroup As String) As cLookups
            Return Subset(Of cLookups)(GetComboList(pLookupGroup))
        End Function

        Public ReadOnly Property ProbationType As cLookups
            Get
                Return Group("ProbationType")
            End Get
        End Property

        Public ReadOnly Property ConfinementType As cLookups
            Get
                Return Group("ConfinementType")
            End Get
        End Property

        Public ReadOnly Property DLAction As cLookups
            Get
                Return Group("DLAction")
            End Get
        End Property

        Public ReadOnly Property CasePartyType As cLookups
            Get
                Return Group("CasePartyType")
            End Get
        End Property

        Public ReadOnly Property PrimaryPartyType As cLookups
            Get
                Return Group("PrimaryPartyType")
            End Get
        End Property

        Public ReadOnly Property Race As cLookups
            Get
                Return Group("Race")
            End Get
        End Property

        Public ReadOnly Property CourtFinalPlea As cLookups
            Get
                Return Group("CourtFinalPlea")
            End Get
        End Property

        ''' <summary>A copy with a row of that code and description (not stored) put at pIndex.</summary>
        Public Function InsertSelection(ByVal pCode As String, ByVal pDescription As String, ByVal pIndex As Integer) As cLookups
            Dim lItems As List(Of cLookup) = Me.ToList
            lItems.Insert(Math.Min(Math.Max(pIndex, 0), lItems.Count), New cLookup(_DB) With {.Code = pCode, .Description = pDescription, .Active = True})
            Return Subset(Of cLookups)(lItems)
        End Function

        ''' <summary>The lookups the signed-in user may use: those whose key names a right are kept only when the user holds it.</summary>
        Public Function CanAccess() As cLookups
            Dim lUser As FENRIZALib.FENRIZAUser = If(_DB Is Nothing, Nothing, _DB.CurrentUser)
            Return Subset(Of cLookups)(Me.Where(Function(l) String.IsNullOrWhiteSpace(l.LookupKey) OrElse (lUser IsNot Nothing AndAlso lUser.Rights.CanAccess(l.LookupKey.Trim))))
        End Function

        ''' <summary>The lookups as a table (Code, Description) in their order, for a list.</summary>
        Public Function ToTable() As DataTable
            Dim lTable As New DataTable("tblLookup")
            lTable.Columns.Add("Code", GetType(String))
            lTable.Columns.Add("Description", GetType(String))
            For Each lLookup As cLookup In Me
                lTable.Rows.Add(lLookup.Code, lLookup.Description)
            Next
            Return lTable
        End Function

    End Class

End Namespace
