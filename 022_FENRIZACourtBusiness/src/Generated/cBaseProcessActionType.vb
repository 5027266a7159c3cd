' Generated layer of the court's business objects: the columns of tblProcessActionType as properties.
' The business rules of cProcessActionType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblProcessActionType")>
    Partial Public Class cBaseProcessActionType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is changed only when pGlobals is supplied, so a Nothing argument keeps
            ' the current value.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' ProcessActionTypeID aliases the inherited ID and has no column attribute of its own.
        ''' </summary>
        Public Property ProcessActionTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProcessActionTypeCode As String
            Get
                Return CStrFromObj(GetValue("ProcessActionTypeCode"))
            End Get
            Set(ByVal value As String)
                ' The code string is stored as given, so Nothing and an empty string reach
                ' SetValue as two different values.
                SetValue("ProcessActionTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProcessActionTypeDescription As String
            Get
                Return CStrFromObj(GetValue("ProcessActionTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("ProcessActionTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FinalizeStatus As String
            Get
                Return CStrFromObj(GetValue("FinalizeStatus"))
            End Get
            Set(ByVal value As String)
                ' FinalizeStatus is free text with no check here against any fixed set of values.
                SetValue("FinalizeStatus", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PrintOnFinalize As Boolean
            Get
                Return CBoolFromObj(GetValue("PrintOnFinalize"))
            End Get
            Set(ByVal value As Boolean)
                ' Booleans go to SetValue unchanged, so False is stored explicitly rather than
                ' left empty.
                SetValue("PrintOnFinalize", value)
            End Set
        End Property

    End Class

    Partial Public Class cProcessActionType
        Inherits cBaseProcessActionType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards to the base constructor, which applies the same pGlobals rule.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cProcessActionTypes
        Inherits cGlobalList(Of cProcessActionType)

        ''' <summary>
        ''' This list derives from cGlobalList, not from FENRIZABaseClassCollection as the event and
        ''' purge collections do.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, for a non-Nothing pGlobals, the Shared GlobalClass used by
            ' every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
