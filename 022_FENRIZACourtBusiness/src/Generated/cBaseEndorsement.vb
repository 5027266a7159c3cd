' Generated layer of the court's business objects: the columns of tblDocumentEndorsement as properties.
' The business rules of cEndorsement, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' DocumentEndorsementID, the key, maps onto the inherited ID. The column properties store
    ''' through string keys that must stay equal to the column names.
    ''' </summary>
    <FENRIZATableInfo("tblDocumentEndorsement")>
    Public Class cBaseEndorsement
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' This is skipped when pGlobals is Nothing, so the shared globals from an earlier
            ' constructor remain.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property DocumentEndorsementID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        <DBColumn("nvarchar")>
        Public Overridable Property EndorsementText As String
            Get
                Return CStrFromObj(GetValue("EndorsementText"))
            End Get
            Set(ByVal value As String)
                SetValue("EndorsementText", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Leaving CreateDate unassigned, which is Date.MinValue, writes Nothing. The
                ' setter never fills in the current time, so the caller must set it if the column
                ' is to hold a date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' No default user is supplied here; a value is written only when a caller assigns
                ' one.
                SetValue("CreateByUserID", value)
            End Set
        End Property

    End Class

    Partial Public Class cEndorsement
        Inherits cBaseEndorsement

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEndorsements
        Inherits FENRIZABaseClassCollection(Of cEndorsement)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set after the base's parameterless constructor, and the globals change only
            ' for a non-Nothing pGlobals.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The collection takes its context from the parent item; neither _DB nor the globals
            ' are set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
