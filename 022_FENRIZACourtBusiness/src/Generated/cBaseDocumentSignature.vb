' Generated layer of the court's business objects: the columns of tblDocumentSignature as properties.
' The business rules of cDocumentSignature, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblDocumentSignature onto an object. cBaseDocumentSignature exposes the row
    ''' key through the inherited ID and each data column through GetValue and SetValue, keyed by
    ''' the column name. cDocumentSignature only passes its constructors through to that base, and
    ''' cDocumentSignatures is a typed collection of those items. Every constructor that takes a
    ''' database also takes an optional cGlobal and stores it in GlobalClass, which is shared by all
    ''' FENRIZABaseClassItem objects.
    ''' </summary>
    <FENRIZATableInfo("tblDocumentSignature")>
    Public Class cBaseDocumentSignature
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is shared, so a non-Nothing pGlobals replaces it for every item; passing
            ' Nothing keeps whatever an earlier constructor stored.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes the inherited ID directly, without GetValue or SetValue and without a
        ''' DBColumn attribute.
        ''' </summary>
        Public Property DocumentSignatureID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocumentSignature
        Inherits cBaseDocumentSignature

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDocumentSignatures
        Inherits FENRIZABaseClassCollection(Of cDocumentSignature)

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

End Namespace
