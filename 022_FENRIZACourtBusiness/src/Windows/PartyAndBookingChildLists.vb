' Child lists that the main program's (010) screens use: a party's tests, prescriptions and
' employment, a jail booking's parties, images, documents and charges, a redemption's holder fees
' and recordings (each by its parent's key), and the collection classes of these records
' (Generated/ holds none); the images and documents of a booking hold their file's bytes
' (ImageBlobBytes).
Namespace FENRIZA.Court.Business

    Partial Public Class cJailBookingPartys
        Inherits FENRIZABaseClassCollection(Of cJailBookingParty)

        ''' <summary>
        ''' Builds an empty collection; no database, globals or parent are set here.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds the collection on a given database. This constructor does not call MyBase.New, so
        ''' the base's parameterless constructor runs first.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is stored straight into the inherited _DB field rather than passed
            ' through a base constructor.
            _DB = pDataBase
            ' GlobalClass is reached through the item type's name, so it is shared: passing
            ' pGlobals replaces it for every item, not only for this collection. Passing Nothing
            ' leaves it as it was.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection of one parent record; the base constructor keeps that parent.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cJailBookingPartyImages
        Inherits FENRIZABaseClassCollection(Of cJailBookingPartyImage)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The same three constructors as cJailBookingPartys, here for a booking's images.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cJailBookingDocuments
        Inherits FENRIZABaseClassCollection(Of cJailBookingDocument)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The same three constructors, here for a booking's documents.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cJailBookingCharges
        Inherits FENRIZABaseClassCollection(Of cJailBookingCharge)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The same three constructors, here for a booking's charges.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseRedemptionHolderFees
        Inherits FENRIZABaseClassCollection(Of cCaseRedemptionHolderFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The same three constructors, here for a redemption's holder fees.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cParty
        ''' <summary>
        ''' Backing field. Each read of PartyTests hands it to ChildList together with the party;
        ''' the property adds no loading logic of its own.
        ''' </summary>
        Private _PartyTests As cPartyTests

        ''' <summary>
        ''' The attribute names the child table. Its records carry the owning party's key in
        ''' PartyID.
        ''' </summary>
        <ForeignKeyTable("tblPartyTest")>
        Public ReadOnly Property PartyTests As cPartyTests
            Get
                Return ChildList(_PartyTests, Me)
            End Get
        End Property

        Private _PartyPrescriptions As cPartyPrescriptions

        ''' <summary>
        ''' Child table of prescriptions, which are keyed by PartyID in the same way.
        ''' </summary>
        <ForeignKeyTable("tblPartyPrescription")>
        Public ReadOnly Property PartyPrescriptions As cPartyPrescriptions
            Get
                Return ChildList(_PartyPrescriptions, Me)
            End Get
        End Property

        Private _PartyEmployments As cPartyEmployments

        <ForeignKeyTable("tblPartyEmployment")>
        Public ReadOnly Property PartyEmployments As cPartyEmployments
            Get
                Return ChildList(_PartyEmployments, Me)
            End Get
        End Property
    End Class

    Partial Public Class cJailBooking
        ''' <summary>
        ''' Backing field that ChildList receives, with the booking, on each read of
        ''' JailBookingPartys.
        ''' </summary>
        Private _JailBookingPartys As cJailBookingPartys

        ''' <summary>
        ''' Child table whose records carry JailBookingID as their parent key.
        ''' </summary>
        <ForeignKeyTable("tblJailBookingParty")>
        Public ReadOnly Property JailBookingPartys As cJailBookingPartys
            Get
                Return ChildList(_JailBookingPartys, Me)
            End Get
        End Property

        Private _JailBookingPartyImages As cJailBookingPartyImages

        ''' <summary>
        ''' Images, like the documents below, carry both JailBookingID and their file's bytes in
        ''' ImageBlobBytes.
        ''' </summary>
        <ForeignKeyTable("tblJailBookingPartyImage")>
        Public ReadOnly Property JailBookingPartyImages As cJailBookingPartyImages
            Get
                Return ChildList(_JailBookingPartyImages, Me)
            End Get
        End Property

        Private _JailBookingDocuments As cJailBookingDocuments

        <ForeignKeyTable("tblJailBookingDocument")>
        Public ReadOnly Property JailBookingDocuments As cJailBookingDocuments
            Get
                Return ChildList(_JailBookingDocuments, Me)
            End Get
        End Property

        Private _JailBookingCharges As cJailBookingCharges

        <ForeignKeyTable("tblJailBookingCharge")>
        Public ReadOnly Property JailBookingCharges As cJailBookingCharges
            Get
                Return ChildList(_JailBookingCharges, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseRedemption
        Private _CaseRedemptionHolderFees As cCaseRedemptionHolderFees

        ''' <summary>
        ''' Holder fees here and recordings below both point back to the redemption through
        ''' CaseRedemptionID.
        ''' </summary>
        <ForeignKeyTable("tblCaseRedemptionHolderFee")>
        Public ReadOnly Property CaseRedemptionHolderFees As cCaseRedemptionHolderFees
            Get
                Return ChildList(_CaseRedemptionHolderFees, Me)
            End Get
        End Property

        Private _CaseRecordings As cCaseRecordings

        <ForeignKeyTable("tblCaseRecording")>
        Public ReadOnly Property CaseRecordings As cCaseRecordings
            Get
                Return ChildList(_CaseRecordings, Me)
            End Get
        End Property
    End Class

End Namespace
