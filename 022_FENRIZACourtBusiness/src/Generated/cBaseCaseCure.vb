' Generated layer of the court's business objects: the columns of tblCaseCure as properties.
' The business rules of cCaseCure, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseCure")>
    Public Class cBaseCaseCure
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same wiring as the other generated items: the database goes to the base, and the shared
        ''' GlobalClass is replaced only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseCureID is another name for the inherited ID, not a column written through SetValue.
        ''' </summary>
        Public Property CaseCureID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                ' A PartyID of 0 is written as 0. Only the date property below turns its default
                ' value into Nothing.
                SetValue("PartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EntityType As String
            Get
                Return CStrFromObj(GetValue("EntityType"))
            End Get
            Set(ByVal value As String)
                SetValue("EntityType", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property IntentToCureDate As Date
            Get
                Return CDateFromObj(GetValue("IntentToCureDate"))
            End Get
            Set(ByVal value As Date)
                ' IntentToCureDate = Date.MinValue stores Nothing, so assigning an unset Date
                ' variable erases a date already held.
                SetValue("IntentToCureDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property FundsReceived As Boolean
            Get
                Return CBoolFromObj(GetValue("FundsReceived"))
            End Get
            Set(ByVal value As Boolean)
                ' False is stored as False, never as Nothing, so this setter cannot leave the
                ' column empty.
                SetValue("FundsReceived", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseCure
        Inherits cBaseCaseCure

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments up, so cBaseCaseCure applies the GlobalClass rule once.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
