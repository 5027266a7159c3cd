' Generated layer of the court's business objects: the columns of tblCaseChargeSpecialSentenceProvision as properties.
' The business rules of cCaseChargeSpecialSentenceProvision, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSpecialSentenceProvision")>
    Public Class cBaseCaseChargeSpecialSentenceProvision
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Database to the base constructor, then globals only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID; the two names cannot diverge.
        ''' </summary>
        Public Property CaseChargeSpecialSentenceProvisionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision As String
            Get
                ' Text stored as given, Nothing and empty strings included.
                Return CStrFromObj(GetValue("SpecialSentenceProvision"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                ' Ordering number with no range or uniqueness check: duplicates, 0 and negatives
                ' are all stored as given.
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Sequence", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer charge link, written as given without a 0-to-Nothing mapping.
                SetValue("CaseChargeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSpecialSentenceProvision
        Inherits cBaseCaseChargeSpecialSentenceProvision

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseChargeSpecialSentenceProvisions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSpecialSentenceProvision)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Runs the implicit parameterless MyBase.New, then sets _DB and, when given, the
            ' Shared FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Builds under a parent item; only the parent is passed on.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
