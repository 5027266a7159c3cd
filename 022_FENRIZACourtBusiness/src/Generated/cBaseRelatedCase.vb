' Generated layer of the court's business objects: the columns of tblRelatedCase as properties.
' The business rules of cRelatedCase, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Presents one tblRelatedCase row, named in the attribute, as typed properties. Each column
    ''' property reads and writes through the inherited GetValue and SetValue using a literal
    ''' column-name string. That string, not the property name, must match the table column, so
    ''' renaming a property alone leaves the storage key unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblRelatedCase")>
    Public Class cBaseRelatedCase
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item first. GlobalClass is replaced only when pGlobals is
        ''' supplied, so calling with one argument keeps whatever value GlobalClass already holds.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Exposes the inherited ID under a table-specific name and carries no DBColumn attribute.
        ''' Setting RelatedCaseID to 5 makes ID read 5, because both names reach the same value.
        ''' </summary>
        Public Property RelatedCaseID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Overridable, so the partial cRelatedCase can add rules over the plain column access. A
        ''' value of 0 is handed to SetValue as 0; only the Date setters map their default value to
        ''' Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ChildCaseID As Integer
            Get
                Return CIntFromObj(GetValue("ChildCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ChildCaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Relation As String
            Get
                Return CStrFromObj(GetValue("Relation"))
            End Get
            Set(ByVal value As String)
                SetValue("Relation", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj gives both branches of If the type Object. Without it, Nothing would be
                ' read as Date.MinValue, and the default date would be written as a real date.
                ' With it, New Date() is stored as Nothing, and any other date is stored boxed.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ParentCaseID As Integer
            Get
                Return CIntFromObj(GetValue("ParentCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentCaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cRelatedCase
        Inherits cBaseRelatedCase

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRelatedCases
        Inherits FENRIZABaseClassCollection(Of cRelatedCase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The parameterless base constructor runs implicitly, and then _DB is set here.
        ''' GlobalClass is reached through the type name, so it is shared: the value passed here is
        ''' seen by every item, not only by this collection's items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Hands an existing item to the base collection constructor instead of a database.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
