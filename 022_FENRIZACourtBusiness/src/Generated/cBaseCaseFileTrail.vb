' Generated layer of the court's business objects: the columns of tblCaseFileTrail as properties.
' The business rules of cCaseFileTrail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFileTrail. Two of its columns hold location IDs as text and are exposed as
    ''' cCaseFileLocation objects looked up through GlobalClass.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFileTrail")>
    Public Class cBaseCaseFileTrail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets the shared GlobalClass when given, which the location getters below depend on.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CaseFileTrailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is written as a null Object rather than as a date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FromCaseLocation As cCaseFileLocation
            Get
                ' Reads the stored text, converts it with CIntFromObj and looks the number up in
                ' the CaseFileLocations of GlobalClass. GlobalClass must be a cGlobal, since
                ' otherwise TryCast gives Nothing and the member access throws
                ' NullReferenceException.
                Return TryCast(GlobalClass, cGlobal).CaseFileLocations.GetByID(CIntFromObj(GetValue("FromCaseLocation")))
            End Get
            Set(ByVal value As cCaseFileLocation)
                ' Writes the location's ID as text: a location with CaseFileLocationID 12 is
                ' stored as "12", which the getter reads back as 12. Nothing is stored as an empty
                ' string.
                SetValue("FromCaseLocation", If(value Is Nothing, "", CStr(value.CaseFileLocationID)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ToLocation As cCaseFileLocation
            Get
                ' Same lookup as FromCaseLocation, so the same requirement on GlobalClass holds.
                Return TryCast(GlobalClass, cGlobal).CaseFileLocations.GetByID(CIntFromObj(GetValue("ToLocation")))
            End Get
            Set(ByVal value As cCaseFileLocation)
                ' Same text encoding as FromCaseLocation, with Nothing written as an empty string.
                SetValue("ToLocation", If(value Is Nothing, "", CStr(value.CaseFileLocationID)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                ' Plain integer column; unlike the locations, it is not resolved to an object
                ' here.
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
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

    End Class

    Partial Public Class cCaseFileTrail
        Inherits cBaseCaseFileTrail

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFileTrails
        Inherits FENRIZABaseClassCollection(Of cCaseFileTrail)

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
