' The small types that the main program (010) takes from the business library: a party's name
' and address as typed on a bond, a party's available time, a notice of a record request, the
' signable and purgeable items, search results and the addresses a party change updates.
Namespace FENRIZA.Court.Business

    ''' <summary>A party's name and address as a screen holds them, with the party they came from.</summary>
    Public Class cPartyFields
        Public Sub New(ByVal pName As String, ByVal pAddress1 As String, ByVal pAddress2 As String, ByVal pCity As String,
                       ByVal pState As String, ByVal pZip As String, ByVal pCountry As String, ByVal pPartyID As Integer)
            Name = pName : Address1 = pAddress1 : Address2 = pAddress2 : City = pCity
            State = pState : Zip = pZip : Country = pCountry : PartyID = pPartyID
        End Sub
        Public Property Name As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property City As String
        Public Property State As String
        Public Property Zip As String
        Public Property Country As String
        Public Property PartyID As Integer
    End Class

    ''' <summary>One span of time in which a party (an officer) is available: a row of tblPartyAvailability.</summary>
    Partial Public Class FENRIZAPartyAvailability
        Inherits cBasePartyAvailability
        Public Sub New()
        End Sub
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub
    End Class

    ''' <summary>The e-mail that tells a requester that a record they asked for is ready.</summary>
    Public Class VORNotification
        Public Property Subject As String
        Public Property Body As String
        Public Property RequestedEmail As String
    End Class

    ''' <summary>An item that a signer signs in a preview (a card payment).</summary>
    Public Interface ISignatureObject
        Property SignatureDescription As String
        Property ExpectedSignature As String
        Sub ImportSignature(ByVal pImage As Drawing.Image)
    End Interface

    ''' <summary>An item that retention purges, with the documentation of its purge (a case, an evidence item).</summary>
    Partial Public Interface IPurgeItem
    End Interface

    ''' <summary>A storage item found by a search, with the case number and court type shown beside it.</summary>
    Public Class StorageItemCourtTypeSearchResult
        Public Property StorageItemID As Integer
        Public Property CaseNumber As String
        Public Property CourtType As String
    End Class

    ''' <summary>A case party that a party's new address may become the default address of.</summary>
    Public Class PartyAddressUpdateResult
        Public Property Checked As Boolean
        Public Property CaseNumber As String
        Public Property PartyType As String
        Public Property CourtTypeID As Integer
        Public Property CasePartyID As Integer
    End Class

    ''' <summary>The sub-districts that the cashier lists.</summary>
    Public Class cListofSubDistricts
        Inherits List(Of String)
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    ''' <summary>A card payment that the card holder signs in the receipt's preview.</summary>
    Partial Public Class cTransactionPayment
        Implements ISignatureObject

        <DBColumn("varbinary")>
        Public Property Signature As Byte()
            Get
                Return TryCast(GetValue("Signature"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("Signature", value)
            End Set
        End Property

        ''' <summary>Stores the image (as PNG) as the card holder's signature.</summary>
        Public Sub ImportSignature(ByVal pImage As Drawing.Image) Implements ISignatureObject.ImportSignature
            Signature = cQuerySave.ImageBytes(pImage)
        End Sub

        Private Property SignatureDescriptionOfObject As String Implements ISignatureObject.SignatureDescription
            Get
                Return SignatureDescription
            End Get
            Set(ByVal value As String)
                SignatureDescription = value
            End Set
        End Property

        Private Property ExpectedSignatureOfObject As String Implements ISignatureObject.ExpectedSignature
            Get
                Return CStrFromObj(GetValue("ExpectedSignature"))
            End Get
            Set(ByVal value As String)
                SetValue("ExpectedSignature", value)
            End Set
        End Property

    End Class

End Namespace
