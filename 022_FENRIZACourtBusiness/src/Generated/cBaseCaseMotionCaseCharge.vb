' Generated layer of the court's business objects: the columns of tblCaseMotionCaseCharge as properties.
' The business rules of cCaseMotionCaseCharge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute names tblCaseMotionCaseCharge. It has two Integer columns, one holding a
    ''' CaseChargeID and one a CaseMotionID, and its own key is the ID aliased below.
    ''' </summary>
    <FENRIZATableInfo("tblCaseMotionCaseCharge")>
    Public Class cBaseCaseMotionCaseCharge
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Without this empty constructor, New() with no arguments would not compile once the
        ''' parameterised constructor exists.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-Nothing pGlobals is written to GlobalClass, which is Shared, so every item and
        ''' collection sees the new value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property reads and writes the inherited ID directly.
        ''' </summary>
        Public Property CaseMotionCaseChargeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                ' The setter stores the Integer unconverted. Only the getter goes through
                ' CIntFromObj.
                SetValue("CaseChargeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseMotionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseMotionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseMotionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseMotionCaseCharge
        Inherits cBaseCaseMotionCaseCharge

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This constructor forwards to cBaseCaseMotionCaseCharge, so the derived class gets the
        ''' same database and globals setup.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseMotionCaseCharges
        Inherits FENRIZABaseClassCollection(Of cCaseMotionCaseCharge)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base collection's parameterless constructor has already run implicitly when _DB
            ' is assigned here.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
