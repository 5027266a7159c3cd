' Generated layer of the court's business objects: the columns of tblCaseChargeSentenceSpecialSentenceProvision as properties.
' The business rules of cCaseChargeSentenceSpecialSentenceProvision, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentenceSpecialSentenceProvision")>
    Public Class cBaseCaseChargeSentenceSpecialSentenceProvision
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Database through the base constructor first, then globals only when a non-Nothing
        ''' pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID; setting either name changes both.
        ''' </summary>
        Public Property CaseChargeSentenceSpecialSentenceProvisionID As Integer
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
                Return CStrFromObj(GetValue("SpecialSentenceProvision"))
            End Get
            Set(ByVal value As String)
                ' Stored as given, with no trimming or Nothing mapping.
                SetValue("SpecialSentenceProvision", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceSpecialSentenceProvision
        Inherits cBaseCaseChargeSentenceSpecialSentenceProvision

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments, so the base class construction rule holds here too.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
