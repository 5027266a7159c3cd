' Generated layer of the court's business objects: the columns of tblChildContainer as properties.
' The business rules of cChildContainer, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute ties the class to tblChildContainer, and each column property keys GetValue
    ''' and SetValue with its own name, so the strings must stay in step with the property names.
    ''' </summary>
    <FENRIZATableInfo("tblChildContainer")>
    Public Class cBaseChildContainer
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' When pGlobals is Nothing the shared GlobalClass is left as it was, so an item built
            ' without globals still sees whatever an earlier constructor set.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes the inherited ID, not a separate stored column.
        ''' </summary>
        Public Property ChildContainerID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' StorageContainerID and SubContainerID are two independent integer columns; nothing here
        ''' checks that they differ or that either refers to an existing row.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property StorageContainerID As Integer
            Get
                Return CIntFromObj(GetValue("StorageContainerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageContainerID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SubContainerID As Integer
            Get
                Return CIntFromObj(GetValue("SubContainerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SubContainerID", value)
            End Set
        End Property

    End Class

    Partial Public Class cChildContainer
        Inherits cBaseChildContainer

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cChildContainers
        Inherits FENRIZABaseClassCollection(Of cChildContainer)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the base collection; unlike the database constructor, it
        ''' leaves GlobalClass alone.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
