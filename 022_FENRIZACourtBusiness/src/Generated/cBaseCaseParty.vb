' Generated layer of the court's business objects: the columns of tblCaseParty as properties.
' The business rules of cCaseParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCaseParty. Each column property below passes its own column name as a
    ''' string to GetValue or SetValue, so that string, not the property name, selects the column.
    ''' Renaming a property leaves its column as it was, but changing the string moves the property
    ''' to another column.
    ''' </summary>
    <FENRIZATableInfo("tblCaseParty")>
    Public Class cBaseCaseParty
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Runs only the base class's parameterless constructor, so this path attaches no database
        ''' and leaves GlobalClass untouched, unlike the overload below.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Attaches the database through the base constructor, then replaces GlobalClass only when
        ''' pGlobals is supplied, so passing Nothing keeps whatever GlobalClass already holds. The
        ''' collection classes in this document set the same member as
        ''' FENRIZABaseClassItem.GlobalClass, through the type name, so it is Shared. The last
        ''' non-null pGlobals passed to any of these constructors is therefore what every item sees.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is not a tagged column. It reads and writes the inherited ID, so CasePartyID and
        ''' ID are always the same value, and setting either one changes both.
        ''' </summary>
        Public Property CasePartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The DBColumn argument is the SQL type name of the column. The getter converts whatever
        ''' GetValue returns with CIntFromObj. The setter writes the integer unchanged, so 0 is
        ''' stored as 0 and never as a null.
        ''' </summary>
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
        ''' Stored as a plain int. Nothing in this class keeps it unique or in order among the rows
        ''' that share a CaseID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartySequence As Integer
            Get
                Return CIntFromObj(GetValue("PartySequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartySequence", value)
            End Set
        End Property

        ''' <summary>
        ''' Every date setter in this document follows one rule: Date.MinValue is turned into
        ''' Nothing before SetValue, and any other date is boxed and written unchanged. A Date
        ''' variable left at its default equals Date.MinValue, so it is written as a null reference
        ''' rather than as a year-one date. The getter hands the stored object to CDateFromObj.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DeactivateDate As Date
            Get
                Return CDateFromObj(GetValue("DeactivateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DeactivateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Strings reach SetValue exactly as given, with no trimming or length check here, so
        ''' Nothing and an empty string are passed on as different values. Reads go through
        ''' CStrFromObj.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DispositionCode As String
            Get
                Return CStrFromObj(GetValue("DispositionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DispositionCode", value)
            End Set
        End Property

        ''' <summary>
        ''' DispositionCode, DispositionDate and DispositionJudgeID are independent columns. Setting
        ''' one neither sets nor clears the other two, so a code can be stored with no date and the
        ''' reverse.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DispositionDate As Date
            Get
                Return CDateFromObj(GetValue("DispositionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DispositionDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        ''' <summary>
        ''' Only the integer is held. No case object is loaded from it, unlike PartyEmail in the
        ''' e-mail address class, which builds and loads an object from its ID.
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

        ''' <summary>
        ''' Stored separately from PartyID. Nothing here keeps the two equal or requires them to
        ''' differ.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property OriginalPartyID As Integer
            Get
                Return CIntFromObj(GetValue("OriginalPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("OriginalPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartySecurity As Integer
            Get
                Return CIntFromObj(GetValue("PartySecurity"))
            End Get
            Set(ByVal value As Integer)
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

        ''' <summary>
        ''' CreateDate and CreateByUserID, like ModifyDate and ModifyByUserID, are ordinary settable
        ''' columns. No code in this class fills them in, so whoever writes the row must set them.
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

        ''' <summary>
        ''' The setter writes True or False and never a null for this bit column, so once set, False
        ''' is stored as a real False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property AllowDisposition As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowDisposition"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowDisposition", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AnswerDate As Date
            Get
                Return CDateFromObj(GetValue("AnswerDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("AnswerDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SatisfiedDate As Date
            Get
                Return CDateFromObj(GetValue("SatisfiedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SatisfiedDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        ''' <summary>
        ''' Decimal amounts are written unchanged, with no sentinel mapped to null. For example,
        ''' setting JudgementAmount to 0 stores 0, whereas setting a date column to Date.MinValue
        ''' stores Nothing.
        ''' </summary>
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
                SetValue("ForeclosureSaleDate", If(value = Date.MinValue, Nothing, CObj(value)))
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
                SetValue("TitleIssueDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Held as nvarchar text rather than as a number, so its value is whatever string was set,
        ''' with no numeric check in this layer.
        ''' </summary>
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
                SetValue("ClaimDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

        ''' <summary>
        ''' A text column, not a bit. Its value is kept as the exact string given, and
        ''' ClaimObjectedDate beside it is set independently.
        ''' </summary>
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
                SetValue("ClaimObjectedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The restored and revoked dates are separate columns with no ordering check between them.
        ''' A restored date earlier than the revoked date is accepted as it stands, and the same
        ''' holds for the voting pair.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property DrivingPrivilegesRestoredDate As Date
            Get
                Return CDateFromObj(GetValue("DrivingPrivilegesRestoredDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DrivingPrivilegesRestoredDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DrivingPrivilegesRevokedDate As Date
            Get
                Return CDateFromObj(GetValue("DrivingPrivilegesRevokedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DrivingPrivilegesRevokedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VotingPrivilegesRestoredDate As Date
            Get
                Return CDateFromObj(GetValue("VotingPrivilegesRestoredDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VotingPrivilegesRestoredDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VotingPrivilegesRevokedDate As Date
            Get
                Return CDateFromObj(GetValue("VotingPrivilegesRevokedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("VotingPrivilegesRevokedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExaminingDoctorAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingDoctorAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingDoctorAssignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ExaminingPsychiatristAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingPsychiatristAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingPsychiatristAssignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The column string matches the property name letter for letter. Since the string selects
        ''' the column, it must keep the spelling the table uses.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ExaminingNuetralPartyAssignedDate As Date
            Get
                Return CDateFromObj(GetValue("ExaminingNuetralPartyAssignedDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ExaminingNuetralPartyAssignedDate", If(value = Date.MinValue, Nothing, CObj(value)))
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
        Public Overridable Property CasePartyType As String
            Get
                Return CStrFromObj(GetValue("CasePartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("CasePartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' Holds another case party's key as a plain integer. Nothing here stops it from equalling
        ''' this row's own CasePartyID or from naming a row that does not exist.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ParentCasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("ParentCasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentCasePartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Uses the same Date.MinValue-to-Nothing rule as the other dates, so clearing the
        ''' modification date means assigning Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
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

    End Class

    Partial Public Class cCaseParty
        Inherits cBaseCaseParty

        ''' <summary>
        ''' At this layer cCaseParty adds only constructors. The parameterless one runs the base
        ''' chain with no database attached.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged, so the GlobalClass rule of cBaseCaseParty applies: a
        ''' null pGlobals leaves the shared value as it was.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseParties
        Inherits FENRIZABaseClassCollection(Of cCaseParty)

        ''' <summary>
        ''' Leaves _DB unset, so a collection built this way has no database until one is assigned.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base collection's parameterless constructor runs implicitly first. The database is
        ''' then stored straight into the inherited _DB field. Setting GlobalClass through the type
        ''' name changes it for every item, not just for items later added to this collection.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Hands the parent item to the base collection constructor. This overload sets neither _DB
        ''' nor GlobalClass itself.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
