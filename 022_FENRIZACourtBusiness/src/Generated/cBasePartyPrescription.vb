' Generated layer of the court's business objects: the columns of tblPartyPrescription as properties.
' The business rules of cPartyPrescription, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' These are the columns of tblPartyPrescription, each named by the literal key in its GetValue
    ''' and SetValue calls.
    ''' </summary>
    <FENRIZATableInfo("tblPartyPrescription")>
    Public Class cBasePartyPrescription
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Assigns the Shared GlobalClass only when a cGlobal is supplied.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is held in the inherited ID, so setting PartyPrescriptionID to 12 makes ID 12 as
        ''' well.
        ''' </summary>
        Public Property PartyPrescriptionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDateTime As Date
            Get
                Return CDateFromObj(GetValue("StartDateTime"))
            End Get
            Set(ByVal value As Date)
                ' A StartDateTime of Date.MinValue is written as Nothing, so no start time is
                ' stored. CObj is needed so the If yields Object and Nothing stays Nothing instead
                ' of becoming Date.MinValue.
                SetValue("StartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Dosage As String
            Get
                Return CStrFromObj(GetValue("Dosage"))
            End Get
            Set(ByVal value As String)
                SetValue("Dosage", value)
            End Set
        End Property

        ''' <summary>
        ''' NumberOfRefills is an nvarchar column read as String, so it takes any text and no
        ''' numeric range is checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property NumberOfRefills As String
            Get
                Return CStrFromObj(GetValue("NumberOfRefills"))
            End Get
            Set(ByVal value As String)
                SetValue("NumberOfRefills", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Notes As String
            Get
                Return CStrFromObj(GetValue("Notes"))
            End Get
            Set(ByVal value As String)
                SetValue("Notes", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyPrescription
        Inherits cBasePartyPrescription

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes pGlobals on, so the base constructor's Nothing check decides whether
            ' GlobalClass changes.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyPrescriptions
        Inherits FENRIZABaseClassCollection(Of cPartyPrescription)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Sets the Shared GlobalClass, which every generated item reads.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
