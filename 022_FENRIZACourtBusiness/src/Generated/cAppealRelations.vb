' Generated: the child collections (loaded by AppealID) and the referenced objects of cAppeal.
Namespace FENRIZA.Court.Business

    Partial Public Class cAppeal
        Private _AppealCases As cAppealCases

        <ForeignKeyTable("tblAppealCase")>
        Public ReadOnly Property AppealCases As cAppealCases
            Get
                Return ChildList(_AppealCases, Me)
            End Get
        End Property

        Private _AppealPartys As cAppealPartys

        <ForeignKeyTable("tblAppealParty")>
        Public ReadOnly Property AppealPartys As cAppealPartys
            Get
                Return ChildList(_AppealPartys, Me)
            End Get
        End Property

        Private _AppealRecordEntries As cAppealRecordEntries

        <ForeignKeyTable("tblAppealRecordEntry")>
        Public ReadOnly Property AppealRecordEntries As cAppealRecordEntries
            Get
                Return ChildList(_AppealRecordEntries, Me)
            End Get
        End Property

        ''' <summary>The cAppeals that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentAppeals As cAppeals
            Get
                Return TryCast(ParentCollection, cAppeals)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
