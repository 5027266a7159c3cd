' Generated layer of the court's business objects: the columns of tblPackageCaseDocket as properties.
' The business rules of cPackageCaseDocket, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblPackageCaseDocket. Each row pairs a package ID with a case docket ID and carries
    ''' three independent flags.
    ''' </summary>
    <FENRIZATableInfo("tblPackageCaseDocket")>
    Public Class cBasePackageCaseDocket
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base gets the database. GlobalClass changes only when pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for ID; the link row's own key, separate from the two IDs it pairs.
        ''' </summary>
        Public Property PackageCaseDocketID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Passed to SetValue unchanged. Nothing here confirms that a docket with this ID exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        ''' <summary>
        ''' Together with CaseDocketID, this identifies which package the docket entry belongs to.
        ''' The two setters are independent of each other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PackageID As Integer
            Get
                Return CIntFromObj(GetValue("PackageID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PackageID", value)
            End Set
        End Property

        ''' <summary>
        ''' Sign, Reject and Review are each stored on their own, so any combination of the three
        ''' can be set at once.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Sign As Boolean
            Get
                Return CBoolFromObj(GetValue("Sign"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Sign", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Reject As Boolean
            Get
                Return CBoolFromObj(GetValue("Reject"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Reject", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Review As Boolean
            Get
                Return CBoolFromObj(GetValue("Review"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Review", value)
            End Set
        End Property

    End Class

    Partial Public Class cPackageCaseDocket
        Inherits cBasePackageCaseDocket

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPackageCaseDockets
        Inherits FENRIZABaseClassCollection(Of cPackageCaseDocket)

        ''' <summary>
        ''' Parameterless form. The other two forms either set _DB themselves or take it from a
        ''' parent item.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns _DB directly. GlobalClass is shared through the item type, so a non-Nothing
        ''' pGlobals replaces it for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection from a parent item, leaving the base collection to take what it
        ''' needs from pParentItem.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
