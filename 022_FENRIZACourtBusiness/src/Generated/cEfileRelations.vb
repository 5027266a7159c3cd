' Generated: the child collections (loaded by EfileID) and the referenced objects of cEfile.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfile
        ''' <summary>
        ''' The three child lists share one pattern: a private cache field handed with Me to
        ''' ChildList, under the child table named by ForeignKeyTable.
        ''' </summary>
        Private _EFileParcels As cEFileParcels

        <ForeignKeyTable("tblEFileParcel")>
        Public ReadOnly Property EFileParcels As cEFileParcels
            Get
                Return ChildList(_EFileParcels, Me)
            End Get
        End Property

        Private _EfileDocuments As cEfileDocuments

        <ForeignKeyTable("tblEfileDocument")>
        Public ReadOnly Property EfileDocuments As cEfileDocuments
            Get
                Return ChildList(_EfileDocuments, Me)
            End Get
        End Property

        Private _EfilePartys As cEfilePartys

        <ForeignKeyTable("tblEfileParty")>
        Public ReadOnly Property EfilePartys As cEfilePartys
            Get
                Return ChildList(_EfilePartys, Me)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                ' A case found among the holders is returned even if its CaseID differs from this
                ' record's CaseID.
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                ' The cache is rebuilt whenever CaseID no longer matches the cached case, for
                ' example after CaseID changes from 5 to 7.
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    ' A CaseID of 0 or less gives Nothing without calling Load, and a Load that
                    ' returns 0 also leaves Nothing, so the next call tries again instead of
                    ' caching the miss.
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
