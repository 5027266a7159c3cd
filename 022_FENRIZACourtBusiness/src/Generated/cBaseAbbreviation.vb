' Generated layer of the court's business objects: the columns of tblAbbreviation as properties.
' The business rules of cAbbreviation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAbbreviation through the attribute. Each column property below reads
    ''' through GetValue and writes through SetValue with its column name as the key string, so that
    ''' string has to match the column name exactly.
    ''' </summary>
    <FENRIZATableInfo("tblAbbreviation")>
    Public Class cBaseAbbreviation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is applied only when it is given. GlobalClass is the same member that the
        ''' collection constructors set as FENRIZABaseClassItem.GlobalClass, so a new value replaces
        ''' it for every object, and Nothing keeps the value already set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Not a column of its own. It is an alias of the base ID, so AbbreviationID and ID read
        ''' and write one value.
        ''' </summary>
        Public Property AbbreviationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Abbreviation As String
            Get
                Return CStrFromObj(GetValue("Abbreviation"))
            End Get
            Set(ByVal value As String)
                SetValue("Abbreviation", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Substitution As String
            Get
                Return CStrFromObj(GetValue("Substitution"))
            End Get
            Set(ByVal value As String)
                SetValue("Substitution", value)
            End Set
        End Property

    End Class

    Partial Public Class cAbbreviation
        Inherits cBaseAbbreviation

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged, so pGlobals follows the same shared GlobalClass rule
        ''' as in the base constructor.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAbbreviations
        Inherits cGlobalList(Of cAbbreviation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns _DB directly instead of passing the database to a base constructor. pGlobals
        ''' again replaces the shared GlobalClass only when it is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
