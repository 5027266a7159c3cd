' Generated layer of the court's business objects: the columns of tblStorageItem as properties.
' The business rules of cStorageItem, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column property reads with GetValue and writes with SetValue under its own name.
    ''' CreateDate is the one property whose setter alters the value before storing it.
    ''' </summary>
    <FENRIZATableInfo("tblStorageItem")>
    Public Class cBaseStorageItem
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional. When it is Nothing, the shared GlobalClass keeps its earlier
        ''' value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StorageItemID aliases the inherited ID. It is not the same thing as the StorageItemID
        ''' column of cBaseStorageItemGroup.
        ''' </summary>
        Public Property StorageItemID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CaseID and CaseNumber are separate columns. Setting one leaves the other unchanged.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EvidenceID As Integer
            Get
                Return CIntFromObj(GetValue("EvidenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EvidenceID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property StorageDescription As String
            Get
                Return CStrFromObj(GetValue("StorageDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("StorageDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' CurrentLocation and Location are two independent nvarchar columns, and
        ''' StorageContainerID below is a third. Nothing here keeps them in step.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CurrentLocation As String
            Get
                Return CStrFromObj(GetValue("CurrentLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("CurrentLocation", value)
            End Set
        End Property

        ''' <summary>
        ''' GroupType and GroupName are free text stored as given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property GroupType As String
            Get
                Return CStrFromObj(GetValue("GroupType"))
            End Get
            Set(ByVal value As String)
                SetValue("GroupType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property GroupName As String
            Get
                Return CStrFromObj(GetValue("GroupName"))
            End Get
            Set(ByVal value As String)
                SetValue("GroupName", value)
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

        <DBColumn("int")>
        Public Overridable Property StorageItemTypeID As Integer
            Get
                Return CIntFromObj(GetValue("StorageItemTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StorageItemTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' CreateByUserID is an int column. It is not filled in automatically by this class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                ' CDateFromObj turns the stored object, which may be a null reference written by
                ' the setter below, into a Date.
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' A Date value cannot be Nothing, so Date.MinValue, the value of an unassigned
                ' Date, is stored as a null Object instead. CObj makes If type its result as
                ' Object. Without it, If would type the result as Date, and Nothing would turn
                ' back into Date.MinValue.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Location As String
            Get
                Return CStrFromObj(GetValue("Location"))
            End Get
            Set(ByVal value As String)
                SetValue("Location", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExhibitID As Integer
            Get
                Return CIntFromObj(GetValue("ExhibitID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExhibitID", value)
            End Set
        End Property

        ''' <summary>
        ''' StorageContainerID holds the int that cBaseStorageContainer exposes as its ID. No check
        ''' is made that such a container exists.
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

    End Class

    Partial Public Class cStorageItem
        Inherits cBaseStorageItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseStorageItem.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStorageItems
        Inherits FENRIZABaseClassCollection(Of cStorageItem)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly and, when pGlobals is given, replaces the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes unchanged to the base collection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
