' Generated layer of the court's business objects: the columns of tblCaseParty as properties.
' The business rules of cCaseParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseParty")>
    Public Class cBaseCaseParty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CasePartyID As Integer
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

        <DBColumn("int")>
        Public Overridable Property PartySequence As Integer
            Get
                Return CIntFromObj(GetValue("PartySequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartySequence", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyAlertCode As String
            Get
                Return CStrFromObj(GetValue("PartyAlertCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyAlertCode", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DeactivateDate As Date
            Get
                Return CDateFromObj(GetValue("DeactivateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DeactivateDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CasePartyTypeClass As String
            Get
                Return CStrFromObj(GetValue("CasePartyTypeClass"))
            End Get
            Set(ByVal value As String)
                SetValue("CasePartyTypeClass", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CasePartyRelationshipsByCasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyRelationshipsByCasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyRelationshipsByCasePartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DispositionCode As String
            Get
                Return CStrFromObj(GetValue("DispositionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DispositionCode", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DispositionDate As Date
            Get
                Return CDateFromObj(GetValue("DispositionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DispositionDate", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DispositionJudgeID As Integer
            Get
                Return CIntFromObj(GetValue("DispositionJudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DispositionJudgeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyCode As String
            Get
                Return CStrFromObj(GetValue("PartyCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SecurityConciousCasePartyAddressLabel As String
            Get
                Return CStrFromObj(GetValue("SecurityConciousCasePartyAddressLabel"))
            End Get
            Set(ByVal value As String)
                SetValue("SecurityConciousCasePartyAddressLabel", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property OriginalPartyID As Integer
            Get
                Return CIntFromObj(GetValue("OriginalPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OriginalPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartySecurity As String
            Get
                Return CStrFromObj(GetValue("PartySecurity"))
            End Get
            Set(ByVal value As String)
                SetValue("PartySecurity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CasePartySubType As String
            Get
                Return CStrFromObj(GetValue("CasePartySubType"))
            End Get
            Set(ByVal value As String)
                SetValue("CasePartySubType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CurrentAddress As String
            Get
                Return CStrFromObj(GetValue("CurrentAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("CurrentAddress", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PrimaryPartyType As String
            Get
                Return CStrFromObj(GetValue("PrimaryPartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PrimaryPartyType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CasePartyTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CasePartyTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CasePartyTypeDescription", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AnswerDate As Date
            Get
                Return CDateFromObj(GetValue("AnswerDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("AnswerDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SatisfiedDate As Date
            Get
                Return CDateFromObj(GetValue("SatisfiedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SatisfiedDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ClaimType As String
            Get
                Return CStrFromObj(GetValue("ClaimType"))
            End Get
            Set(ByVal value As String)
                SetValue("ClaimType", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property JudgementAmount As Decimal
            Get
                Return CDecFromObj(GetValue("JudgementAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("JudgementAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ForeclosureSaleDate As Date
            Get
                Return CDateFromObj(GetValue("ForeclosureSaleDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ForeclosureSaleDate", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property ForeclosureSaleAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ForeclosureSaleAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ForeclosureSaleAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property TitleIssueDate As Date
            Get
                Return CDateFromObj(GetValue("TitleIssueDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("TitleIssueDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocStamps As String
            Get
                Return CStrFromObj(GetValue("DocStamps"))
            End Get
            Set(ByVal value As String)
                SetValue("DocStamps", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ClaimDate As Date
            Get
                Return CDateFromObj(GetValue("ClaimDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ClaimDate", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property ClaimAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ClaimAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ClaimAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ClaimObjected As String
            Get
                Return CStrFromObj(GetValue("ClaimObjected"))
            End Get
            Set(ByVal value As String)
                SetValue("ClaimObjected", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ClaimObjectedDate As Date
            Get
                Return CDateFromObj(GetValue("ClaimObjectedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ClaimObjectedDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DrivingPrivilegesRestoredDate As Date
            Get
                Return CDateFromObj(GetValue("DrivingPrivilegesRestoredDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DrivingPrivilegesRestoredDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DrivingPrivilegesRevokedDate As Date
            Get
                Return CDateFromObj(GetValue("DrivingPrivilegesRevokedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DrivingPrivilegesRevokedDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VotingPrivilegesRestoredDate As Date
            Get
                Return CDateFromObj(GetValue("VotingPrivilegesRestoredDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VotingPrivilegesRestoredDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VotingPrivilegesRevokedDate As Date
            Get
                Return CDateFromObj(GetValue("VotingPrivilegesRevokedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VotingPrivilegesRevokedDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExaminingDoctorAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingDoctorAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingDoctorAssignedDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExaminingPsychiatristAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingPsychiatristAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingPsychiatristAssignedDate", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExaminingNuetralPartyAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingNuetralPartyAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingNuetralPartyAssignedDate", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayPartyNameID As Integer
            Get
                Return CIntFromObj(GetValue("DisplayPartyNameID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayPartyNameID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PrimaryPartyName As String
            Get
                Return CStrFromObj(GetValue("PrimaryPartyName"))
            End Get
            Set(ByVal value As String)
                SetValue("PrimaryPartyName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TabColor As String
            Get
                Return CStrFromObj(GetValue("TabColor"))
            End Get
            Set(ByVal value As String)
                SetValue("TabColor", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Selected As Boolean
            Get
                Return CBoolFromObj(GetValue("Selected"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Selected", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseParty
        Inherits cBaseCaseParty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseParties
        Inherits FENRIZABaseClassCollection(Of cCaseParty)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
