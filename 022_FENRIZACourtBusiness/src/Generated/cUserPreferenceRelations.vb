' Generated: the child collections (loaded by UserPreferenceID) and the referenced objects of cUserPreference.
Namespace FENRIZA.Court.Business

    Partial Public Class cUserPreference
        ''' <summary>The cUserPreferences that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentUserPreferences As cUserPreferences
            Get
                Return TryCast(ParentCollection, cUserPreferences)
            End Get
        End Property

    End Class

End Namespace
