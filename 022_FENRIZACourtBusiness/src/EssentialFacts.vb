' The essential facts a charge's statute may be proven by (tblEssentialFact); the charge screen
' shows its essential fact boxes only when any are defined.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblEssentialFact")>
    Public Class cEssentialFact
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The globals are assigned only when passed, so a caller that omits them keeps
            ' whatever GlobalClass the base constructor leaves.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the base ID: reading or setting it reads or sets ID, so the two always agree.
        ''' </summary>
        Public Property EssentialFactID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The statute this fact belongs to, stored as an int column read through GetValue.
        ''' </summary>
        <DBColumn("int")>
        Public Property StatuteID As Integer
            Get
                Return CIntFromObj(GetValue("StatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StatuteID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members of its own; loading and lookup come from the generic base collection of
    ''' cEssentialFact items.
    ''' </summary>
    Public Class cEssentialFacts
        Inherits FENRIZABaseClassCollection(Of cEssentialFact)
    End Class

    Partial Public Class cGlobal
        ''' <summary>
        ''' Each read asks GetGlobalCollection for the collection typed as cEssentialFacts.
        ''' </summary>
        Public ReadOnly Property EssentialFacts As cEssentialFacts
            Get
                Return GetGlobalCollection(Of cEssentialFacts)()
            End Get
        End Property
    End Class

End Namespace
