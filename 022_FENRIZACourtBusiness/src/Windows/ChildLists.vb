' The child lists that the main program's (010) screens use: a case's redemptions, recordings,
' programs, petitions, cures, liens and bankruptcies, a restitution's details, a party's images
' and marriages (each by its parent's key), and the collection classes of these records
' (Generated/ holds none).
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseRedemptions
        Inherits FENRIZABaseClassCollection(Of cCaseRedemption)

        ''' <summary>
        ''' Leaves the database unset; the other two constructors are the ones that give the
        ''' collection a database or an owner.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is shared on FENRIZABaseClassItem, so passing globals here replaces them for
        ''' every item in the process, not only for this collection. Passing Nothing keeps whatever
        ''' globals are already set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Ties the collection to an owning item through the base class's constructor, the form
        ''' used for lists that belong to a case, restitution or party.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseRecordings
        Inherits FENRIZABaseClassCollection(Of cCaseRecording)

        ''' <summary>
        ''' The same three constructors as cCaseRedemptions, with the same effect of pGlobals on the
        ''' shared GlobalClass; each collection class below follows this pattern.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCasePrograms
        Inherits FENRIZABaseClassCollection(Of cCaseProgram)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseCures
        Inherits FENRIZABaseClassCollection(Of cCaseCure)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseLiens
        Inherits FENRIZABaseClassCollection(Of cCaseLien)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseBankruptcies
        Inherits FENRIZABaseClassCollection(Of cCaseBankruptcy)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cRestitutionDetails
        Inherits FENRIZABaseClassCollection(Of cRestitutionDetail)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cPartyImages
        Inherits FENRIZABaseClassCollection(Of cPartyImage)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCase
        ''' <summary>
        ''' Backing field that CaseRedemptions hands to ChildList along with the case; the other
        ''' child lists below pair a field and a property the same way.
        ''' </summary>
        Private _CaseRedemptions As cCaseRedemptions

        ''' <summary>
        ''' ForeignKeyTable names the child table whose rows make up the list.
        ''' </summary>
        <ForeignKeyTable("tblCaseRedemption")>
        Public ReadOnly Property CaseRedemptions As cCaseRedemptions
            Get
                Return ChildList(_CaseRedemptions, Me)
            End Get
        End Property

        Private _CaseRecordings As cCaseRecordings

        <ForeignKeyTable("tblCaseRecording")>
        Public ReadOnly Property CaseRecordings As cCaseRecordings
            Get
                Return ChildList(_CaseRecordings, Me)
            End Get
        End Property

        Private _CasePrograms As cCasePrograms

        <ForeignKeyTable("tblCaseProgram")>
        Public ReadOnly Property CasePrograms As cCasePrograms
            Get
                Return ChildList(_CasePrograms, Me)
            End Get
        End Property

        Private _CasePetitions As cCasePetitions

        <ForeignKeyTable("tblCasePetition")>
        Public ReadOnly Property CasePetitions As cCasePetitions
            Get
                Return ChildList(_CasePetitions, Me)
            End Get
        End Property

        Private _CaseCures As cCaseCures

        <ForeignKeyTable("tblCaseCure")>
        Public ReadOnly Property CaseCures As cCaseCures
            Get
                Return ChildList(_CaseCures, Me)
            End Get
        End Property

        Private _CaseLiens As cCaseLiens

        <ForeignKeyTable("tblCaseLien")>
        Public ReadOnly Property CaseLiens As cCaseLiens
            Get
                Return ChildList(_CaseLiens, Me)
            End Get
        End Property

        Private _CaseBankruptcies As cCaseBankruptcies

        <ForeignKeyTable("tblCaseBankruptcy")>
        Public ReadOnly Property CaseBankruptcies As cCaseBankruptcies
            Get
                Return ChildList(_CaseBankruptcies, Me)
            End Get
        End Property
    End Class

    Partial Public Class cRestitution
        Private _RestitutionDetails As cRestitutionDetails

        ''' <summary>
        ''' Details hang off the restitution rather than the case; a detail's ParentRestitution
        ''' reads its owner back from the collection it sits in.
        ''' </summary>
        <ForeignKeyTable("tblRestitutionDetail")>
        Public ReadOnly Property RestitutionDetails As cRestitutionDetails
            Get
                Return ChildList(_RestitutionDetails, Me)
            End Get
        End Property
    End Class

    Partial Public Class cParty
        Private _PartyImages As cPartyImages

        <ForeignKeyTable("tblPartyImage")>
        Public ReadOnly Property PartyImages As cPartyImages
            Get
                Return ChildList(_PartyImages, Me)
            End Get
        End Property

        Private _PartyMarriages As cPartyMarriages

        <ForeignKeyTable("tblPartyMarriage")>
        Public ReadOnly Property PartyMarriages As cPartyMarriages
            Get
                Return ChildList(_PartyMarriages, Me)
            End Get
        End Property
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cPartyImages
        ''' <summary>The party's image taken for the case; Nothing when it has none.</summary>
        Public Function GetByCaseID(ByVal pCaseID As Integer) As cPartyImage
            ' Searches the loaded list in order and returns the first image that is not deleted
            ' and has that CaseID. With two such images only the first is returned, and a deleted
            ' image is skipped even when it is the only one for the case.
            Return Me.FirstOrDefault(Function(i) Not i.IsDeleted AndAlso i.CaseID = pCaseID)
        End Function
    End Class

    Partial Public Class cPartyImage
        ''' <summary>
        ''' Built on the first read of Images and kept for the life of the object.
        ''' </summary>
        Private _Images As List(Of cDocuments)

        ''' <summary>The image's pages (tblDocument of tblPartyImage), as the one list of the image.</summary>
        Public ReadOnly Property Images As List(Of cDocuments)
            Get
                If _Images Is Nothing Then
                    Dim lPages As New cDocuments(Me)
                    ' A new image has no ID yet, so its page list stays empty instead of being
                    ' loaded. A saved one loads the documents whose source is this image's ID and
                    ' table name.
                    If Not IsNew Then lPages.LoadBySourceTableIDSourceTableName(ID, GetTableName())
                    ' Wrapping the pages in a list gives callers exactly one entry.
                    _Images = New List(Of cDocuments) From {lPages}
                End If
                Return _Images
            End Get
        End Property
    End Class

    Partial Public Class cRestitution
        ''' <summary>The cases whose charges owe the restitution.</summary>
        Public Property ResponsibleCases As List(Of Integer)
            Get
                ' A new restitution has no charges to query, so each read returns a fresh empty
                ' list that is not kept.
                If IsNew Then Return New List(Of Integer)
                ' A list set through the setter wins over the database until the setter is given
                ' Nothing.
                If _ResponsibleCases IsNot Nothing Then Return _ResponsibleCases
                ' The query result is not stored, so each read without a set list queries again.
                ' DISTINCT and ORDER BY give each case once, in ascending order: charges on cases
                ' 7, 3 and 7 give 3, 7, and charges with no CaseID are left out.
                Return Table(_DB, "SELECT DISTINCT CaseID FROM tblCaseCharge WHERE RestitutionID = @RestitutionID AND CaseID IS NOT NULL ORDER BY CaseID", "@RestitutionID", ID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
            End Get
            Set(ByVal value As List(Of Integer))
                ' Nothing (as after a save) reads the cases from the charges again.
                _ResponsibleCases = value
            End Set
        End Property
        ''' <summary>
        ''' Filled only by the setter.
        ''' </summary>
        Private _ResponsibleCases As List(Of Integer)
    End Class

    Partial Public Class cRestitutionDetail
        Public ReadOnly Property ParentRestitution As cRestitution
            Get
                ' Nothing when the detail is in no collection or when the collection's parent is
                ' not a restitution.
                Return TryCast(ParentCollection?.ParentItem, cRestitution)
            End Get
        End Property

        ''' <summary>The victim the detail is owed to (its party); Nothing when none is set.</summary>
        Public ReadOnly Property Victim As cParty
            Get
                ' A PartyID of zero or below gives Nothing without a query.
                If PartyID <= 0 Then Return Nothing
                Dim lParty As New cParty(_DB)
                ' A new cParty is loaded on each read. The Load result is taken as a Boolean here,
                ' so any non-zero result counts as found.
                Return If(lParty.Load(PartyID), lParty, Nothing)
            End Get
        End Property
    End Class

End Namespace
