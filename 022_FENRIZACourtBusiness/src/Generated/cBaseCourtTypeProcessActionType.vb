' Generated layer of the court's business objects: the columns of tblCourtTypeProcessActionType as properties.
' The business rules of cCourtTypeProcessActionType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCourtTypeProcessActionType")>
    Partial Public Class cBaseCourtTypeProcessActionType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item first. GlobalClass is Shared, so a non-Nothing
        ''' pGlobals changes it for every item, and Nothing keeps the earlier value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Only CourtTypeProcessActionTypeID maps to the item's own ID; assigning it re-keys this
        ''' row.
        ''' </summary>
        Public Property CourtTypeProcessActionTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' RequiredSignature is stored as a flag only; no signature is asked for or checked in this
        ''' class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequiredSignature As Boolean
            Get
                Return CBoolFromObj(GetValue("RequiredSignature"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequiredSignature", value)
            End Set
        End Property

        ''' <summary>
        ''' CourtTypeID and ProcessActionTypeID are plain int columns here, so setting either one
        ''' leaves the row's key as it was.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProcessActionTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ProcessActionTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProcessActionTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' IssueToPartyType, DefaultProcessActionReasonCode and InitialStatusCode are held as
        ''' nvarchar text and passed to SetValue unchanged; no allowed values are enforced here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property IssueToPartyType As String
            Get
                Return CStrFromObj(GetValue("IssueToPartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("IssueToPartyType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultProcessActionReasonCode As String
            Get
                Return CStrFromObj(GetValue("DefaultProcessActionReasonCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultProcessActionReasonCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InitialStatusCode As String
            Get
                Return CStrFromObj(GetValue("InitialStatusCode"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialStatusCode", value)
            End Set
        End Property

        ''' <summary>
        ''' The executing agency and the executing officer are two separate int columns; nothing
        ''' here requires both, or either, to be set.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ExecutingAgencyPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExecutingAgencyPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExecutingAgencyPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ExecutingOfficerPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ExecutingOfficerPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExecutingOfficerPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' A decimal column read through CDecFromObj into a Decimal, so an amount such as 150.25 is
        ''' held exactly rather than as a binary floating-point approximation.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property BondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BondAmount", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeProcessActionType
        Inherits cBaseCourtTypeProcessActionType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypeProcessActionTypes
        Inherits cGlobalList(Of cCourtTypeProcessActionType)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The list keeps the database in _DB instead of passing it to a base constructor, and it
        ''' overwrites the Shared GlobalClass only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the base list, which is left to set up anything else.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
