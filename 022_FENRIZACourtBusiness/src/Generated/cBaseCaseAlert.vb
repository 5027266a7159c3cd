' Generated layer of the court's business objects: the columns of tblCaseAlert as properties.
' The business rules of cCaseAlert, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseAlert")>
    Public Class cBaseCaseAlert
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-Nothing globals argument replaces the shared GlobalClass for every item, not only
        ''' this alert.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID rather than its own column.
        ''' </summary>
        Public Property CaseAlertID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Active is stored on its own. Setting it does not fill in ActivationDate,
        ''' DeactivationDate or DeactivateByUserID, and setting those dates does not change Active.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseAlertType As String
            Get
                Return CStrFromObj(GetValue("CaseAlertType"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseAlertType", value)
            End Set
        End Property

        ''' <summary>
        ''' Each date setter here stores Nothing in place of Date.MinValue, so assigning
        ''' Date.MinValue clears the column.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DeactivationDate As Date
            Get
                Return CDateFromObj(GetValue("DeactivationDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DeactivationDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' DeactivateByUserID is a plain integer that is not tied to DeactivationDate in this
        ''' class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DeactivateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("DeactivateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DeactivateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ActivationDate As Date
            Get
                Return CDateFromObj(GetValue("ActivationDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ActivationDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' FollowUpDate follows the same MinValue-to-Nothing rule as the other dates, and no event
        ''' is raised when it changes.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property FollowUpDate As Date
            Get
                Return CDateFromObj(GetValue("FollowUpDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("FollowUpDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseID links the alert to its case as a plain integer, with no load or existence check.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseAlert
        Inherits cBaseCaseAlert

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseAlerts
        Inherits FENRIZABaseClassCollection(Of cCaseAlert)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly after the implicit base constructor, and changes the shared
        ''' GlobalClass only when globals are passed.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
