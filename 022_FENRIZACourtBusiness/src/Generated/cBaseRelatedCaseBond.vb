' Generated layer of the court's business objects: the columns of tblRelatedCaseBond as properties.
' The business rules of cRelatedCaseBond, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRelatedCaseBond: the ID alias plus four columns. Each column is stored
    ''' under the literal name given to GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblRelatedCaseBond")>
    Public Class cBaseRelatedCaseBond
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base item receives the database. The shared GlobalClass changes only when pGlobals
        ''' is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes the inherited ID directly, so RelatedCaseBondID and ID can never
        ''' disagree.
        ''' </summary>
        Public Property RelatedCaseBondID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as passed, with no check that the charge exists, and 0 is written as 0. The
        ''' getter turns whatever GetValue returns into an Integer through CIntFromObj.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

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
        Public Overridable Property CaseBondID As Integer
            Get
                Return CIntFromObj(GetValue("CaseBondID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseBondID", value)
            End Set
        End Property

        ''' <summary>
        ''' Text reaches SetValue unchanged, with no trimming or length check. The getter passes the
        ''' stored object through CStrFromObj before returning it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

    End Class

    Partial Public Class cRelatedCaseBond
        Inherits cBaseRelatedCaseBond

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRelatedCaseBonds
        Inherits FENRIZABaseClassCollection(Of cRelatedCaseBond)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database never reaches a base constructor argument; _DB is assigned after the
        ''' implicit parameterless base constructor runs. Supplied globals are written to the
        ''' type-wide GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection from an existing item through the base constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
