' Generated: the tab flags (CaseNotes, Fees, Parties) and the referenced objects of cCourtTypePresentation.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypePresentation
        ''' <summary>
        ''' CaseNotes, Fees and Parties follow one pattern: the getter reads the named column
        ''' through GetValue and turns it into a Boolean with CBoolFromObj, and the setter writes
        ''' through SetValue under the same name, so renaming a column means changing both strings.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property CaseNotes As Boolean
            Get
                Return CBoolFromObj(GetValue("CaseNotes"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CaseNotes", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Fees As Boolean
            Get
                Return CBoolFromObj(GetValue("Fees"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Fees", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Parties As Boolean
            Get
                Return CBoolFromObj(GetValue("Parties"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Parties", value)
            End Set
        End Property

        ''' <summary>The cCourtTypePresentations that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCourtTypePresentations As cCourtTypePresentations
            Get
                ' TryCast gives Nothing instead of throwing when the object sits in no collection
                ' or in one of another type, so callers must check the result.
                Return TryCast(ParentCollection, cCourtTypePresentations)
            End Get
        End Property

    End Class

End Namespace
