' Generated layer of the court's business objects: the columns of tblCaseChargeSentenceProvision as properties.
' The business rules of cCaseChargeSentenceProvision, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentenceProvision")>
    Public Class cBaseCaseChargeSentenceProvision
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same construction rule: database through the base constructor, then globals only when
        ''' not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, so this key and ID are one value.
        ''' </summary>
        Public Property CaseChargeSentenceProvisionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision"))
            End Get
            Set(ByVal value As String)
                ' Stored as given: neither empty strings nor Nothing are converted.
                SetValue("SentenceProvision", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                ' A plain Integer with no range check: 0 and negative values are stored as given.
                ' Nothing here keeps sequence numbers unique or gap-free for a charge.
                SetValue("Sequence", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                ' Charge link written as an Integer; 0 is kept as 0 rather than turned into
                ' Nothing.
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceProvision
        Inherits cBaseCaseChargeSentenceProvision

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeSentenceProvisions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentenceProvision)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly after the implicit parameterless base constructor. The globals,
            ' when given, replace the Shared GlobalClass seen by every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item is passed to the base; _DB and GlobalClass are not set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
