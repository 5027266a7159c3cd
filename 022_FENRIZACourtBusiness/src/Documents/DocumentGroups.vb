' The arguments that the callers hand to an image record's Documents: the group of document kinds
' (None: every document) and the kind of service that the documents are bound to. Every record
' holds all of its pages in one collection, so each form hands back that collection; the form
' without arguments stays the one that the base library saves and lists as a child collection.
Namespace FENRIZA.Court.Business

    Public Enum DocumentTypeGroup
        None = 0
    End Enum

    Public Enum OnDemandServiceTypeEnum
        [Default] = 0
    End Enum

    Partial Public Class cCaseDocket
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cCaseNote
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cCheck
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cCitation
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cEfileDocument
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cTransaction
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

    Partial Public Class cTransactionPayment
        Public ReadOnly Property Documents(Optional ByVal pGroup As Integer = DocumentTypeGroup.None, Optional ByVal boundType As OnDemandServiceTypeEnum = OnDemandServiceTypeEnum.Default) As cDocuments Implements IImageClass.Documents
            Get
                Return Me.Documents()
            End Get
        End Property
    End Class

End Namespace
