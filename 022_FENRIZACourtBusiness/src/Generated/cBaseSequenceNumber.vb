' Generated layer of the court's business objects: the columns of tblSequenceNumber as properties.
' The business rules of cSequenceNumber, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' FENRIZATableInfo ties the class to tblSequenceNumber. Each column property uses its column
    ''' name as the key for GetValue and SetValue, so a stored value is read back from the same slot
    ''' it was written to.
    ''' </summary>
    <FENRIZATableInfo("tblSequenceNumber")>
    Public Class cBaseSequenceNumber
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is assigned only when pGlobals is supplied; Nothing keeps the shared value
        ''' already present.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property SequenceNumberID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The number is only read and written here. This layer does no increment, no reservation
        ''' and no range check, so two callers reading the same row see the same value.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property SequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("SequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SequenceNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' This is an independent bit read through CBoolFromObj; nothing in this class compares it
        ''' with SequenceNumber.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequireFirstSequence As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireFirstSequence"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireFirstSequence", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

    End Class

    Partial Public Class cSequenceNumber
        Inherits cBaseSequenceNumber

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards both arguments, so the Nothing check on pGlobals happens once, in the
            ' base.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cSequenceNumbers
        Inherits cGlobalList(Of cSequenceNumber)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set after the implicit base constructor. GlobalClass is shared because it is
            ' reached through the type name, so the assignment reaches every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
