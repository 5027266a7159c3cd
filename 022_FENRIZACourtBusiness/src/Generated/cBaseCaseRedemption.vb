' Generated layer of the court's business objects: the columns of tblCaseRedemption as properties.
' The business rules of cCaseRedemption, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseRedemption")>
    Public Class cBaseCaseRedemption
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets the base database. A Nothing pGlobals leaves the Shared GlobalClass unchanged.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the base ID; the two are the same storage.
        ''' </summary>
        Public Property CaseRedemptionID As Integer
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
                SetValue("PartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' The user id is saved as given, including 0, and nothing ties it to FinalizeDate being
        ''' set.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FinalizeByUserID As Integer
            Get
                Return CIntFromObj(GetValue("FinalizeByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FinalizeByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property FinalizeDate As Date
            Get
                Return CDateFromObj(GetValue("FinalizeDate"))
            End Get
            Set(ByVal value As Date)
                ' FinalizeDate = Date.MinValue stores Nothing. So assigning Nothing clears the
                ' finalize date, because a Date holds Nothing as Date.MinValue.
                SetValue("FinalizeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The amount is a String on an nvarchar column, so arithmetic on it needs an explicit
        ''' conversion. A value such as "12.50" is stored exactly as the text given.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FinalRedemptionAmountDue As String
            Get
                Return CStrFromObj(GetValue("FinalRedemptionAmountDue"))
            End Get
            Set(ByVal value As String)
                SetValue("FinalRedemptionAmountDue", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseRedemption
        Inherits cBaseCaseRedemption

        ''' <summary>
        ''' Parameterless constructor; the item is left without a database.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
