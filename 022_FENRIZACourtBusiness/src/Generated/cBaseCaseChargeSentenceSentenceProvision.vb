' Generated layer of the court's business objects: the columns of tblCaseChargeSentenceSentenceProvision as properties.
' The business rules of cCaseChargeSentenceSentenceProvision, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseChargeSentenceSentenceProvision")>
    Public Class cBaseCaseChargeSentenceSentenceProvision
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Globals are applied only when not Nothing, because GlobalClass is shared and a Nothing
        ''' would clear it for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID.
        ''' </summary>
        Public Property CaseChargeSentenceSentenceProvisionID As Integer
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
                ' Text stored exactly as given, Nothing included; there is no sequence or charge
                ' column in this table.
                SetValue("SentenceProvision", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceSentenceProvision
        Inherits cBaseCaseChargeSentenceSentenceProvision

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to cBaseCaseChargeSentenceSentenceProvision unchanged.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
