' Generated layer of the court's business objects: the columns of tblCase as properties.
' The business rules of cCase, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCase")>
    Partial Public Class cBaseCase
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds an item bound to the given database. The globals argument is optional, and
        ''' GlobalClass is assigned only when one is passed, so passing Nothing leaves whatever
        ''' globals were already in place.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' The collection classes in this file reach GlobalClass through the
            ' FENRIZABaseClassItem type name, so it is a shared member. Assigning it here changes
            ' the globals seen by every item and collection, not only by this case.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseID is an alias for the inherited ID rather than a column of its own. It carries no
        ''' DBColumn attribute, and reading or writing it reads or writes ID directly.
        ''' </summary>
        Public Property CaseID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Every column property below follows one pattern. The getter reads the stored value by
        ''' column name with GetValue and converts it with the matching From-object helper. The
        ''' setter passes the new value to SetValue under the same name, so the string must match
        ''' the column name in tblCase exactly.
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

        <DBColumn("nvarchar")>
        Public Overridable Property DefendantIdentifier As String
            Get
                Return CStrFromObj(GetValue("DefendantIdentifier"))
            End Get
            Set(ByVal value As String)
                SetValue("DefendantIdentifier", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseOpenYear As Integer
            Get
                Return CIntFromObj(GetValue("CaseOpenYear"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseOpenYear", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseSequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("CaseSequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseSequenceNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseStatus is one of the change-detected columns. The setter compares the incoming value
        ''' with the current one and returns early when they are equal, so SetValue is not called
        ''' and CaseStatusChanged is not raised. Handlers therefore run only on a real change.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseStatus As String
            Get
                Return CStrFromObj(GetValue("CaseStatus"))
            End Get
            Set(ByVal value As String)
                ' VB's = operator treats Nothing and an empty string as equal, so writing Nothing
                ' over an empty status, or the reverse, counts as no change. Whether a difference
                ' only in letter case counts as a change depends on the project's Option Compare
                ' setting.
                If value = CaseStatus Then Exit Property
                SetValue("CaseStatus", value)
                ' The event is raised after SetValue, so a handler that reads CaseStatus already
                ' sees the new value.
                RaiseEvent CaseStatusChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' CaseNumber uses the same compare, store, then raise sequence as CaseStatus, with the
        ''' same string-equality rules.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                If value = CaseNumber Then Exit Property
                SetValue("CaseNumber", value)
                RaiseEvent CaseNumberChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' JudgeID is change-detected. For example, if JudgeID is 7, assigning 7 returns at once,
        ''' while assigning 9 stores 9 and then raises JudgeIDChanged once.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                If value = JudgeID Then Exit Property
                SetValue("JudgeID", value)
                RaiseEvent JudgeIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Date setters store Nothing in place of Date.MinValue. An unassigned Date variable holds
        ''' that minimum value, so it is written as an empty column rather than as a real date.
        ''' Callers clear a date by assigning Date.MinValue.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CaseOpenDate As Date
            Get
                Return CDateFromObj(GetValue("CaseOpenDate"))
            End Get
            Set(ByVal value As Date)
                ' The If expression is typed Object here, so the Nothing branch reaches SetValue
                ' as a null reference and is not turned back into a Date.
                SetValue("CaseOpenDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' DispositionDate has no change check and no event, unlike DispositionCode below.
        ''' Assigning the value it already holds still calls SetValue.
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

        ''' <summary>
        ''' DispositionJudgeID is a plain integer column that raises no event, unlike JudgeID.
        ''' </summary>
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
        ''' DispositionCode is change-detected like CaseStatus. DispositionCodeChanged fires only
        ''' when the new string differs under VB string equality.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DispositionCode As String
            Get
                Return CStrFromObj(GetValue("DispositionCode"))
            End Get
            Set(ByVal value As String)
                If value = DispositionCode Then Exit Property
                SetValue("DispositionCode", value)
                RaiseEvent DispositionCodeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' CaseCloseDate combines both patterns. It first compares the incoming date with the
        ''' current one, then applies the Date.MinValue-to-Nothing rule, and raises
        ''' CaseCloseDateChanged only when the comparison found a difference.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CaseCloseDate As Date
            Get
                Return CDateFromObj(GetValue("CaseCloseDate"))
            End Get
            Set(ByVal value As Date)
                ' The comparison uses the date exactly as passed in, before the MinValue
                ' conversion, against the value as the getter converts it.
                If value = CaseCloseDate Then Exit Property
                SetValue("CaseCloseDate", If(value = Date.MinValue, Nothing, CObj(value)))
                RaiseEvent CaseCloseDateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' FirstDefendantID and CaseTypeID below are change-detected integers. Assigning the
        ''' current value does nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FirstDefendantID As Integer
            Get
                Return CIntFromObj(GetValue("FirstDefendantID"))
            End Get
            Set(ByVal value As Integer)
                If value = FirstDefendantID Then Exit Property
                SetValue("FirstDefendantID", value)
                RaiseEvent FirstDefendantIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                If value = CaseTypeID Then Exit Property
                SetValue("CaseTypeID", value)
                RaiseEvent CaseTypeIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' ConsolidatedToCaseID and TransferredToCaseID are plain integers. Nothing here loads the
        ''' referenced case, checks that it exists, or raises an event when they change.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ConsolidatedToCaseID As Integer
            Get
                Return CIntFromObj(GetValue("ConsolidatedToCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ConsolidatedToCaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TransferredToCaseID As Integer
            Get
                Return CIntFromObj(GetValue("TransferredToCaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransferredToCaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SwornByOfficerID As Integer
            Get
                Return CIntFromObj(GetValue("SwornByOfficerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SwornByOfficerID", value)
            End Set
        End Property

        ''' <summary>
        ''' AgencyID raises AgencyIDChanged on a real change. JurisdictionID and CountyBranchID
        ''' below are plain and raise nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AgencyID As Integer
            Get
                Return CIntFromObj(GetValue("AgencyID"))
            End Get
            Set(ByVal value As Integer)
                If value = AgencyID Then Exit Property
                SetValue("AgencyID", value)
                RaiseEvent AgencyIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JurisdictionID As Integer
            Get
                Return CIntFromObj(GetValue("JurisdictionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JurisdictionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CountyBranchID As Integer
            Get
                Return CIntFromObj(GetValue("CountyBranchID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CountyBranchID", value)
            End Set
        End Property

        ''' <summary>
        ''' DivisionID is change-detected, with an early exit when the value is unchanged.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DivisionID As Integer
            Get
                Return CIntFromObj(GetValue("DivisionID"))
            End Get
            Set(ByVal value As Integer)
                If value = DivisionID Then Exit Property
                SetValue("DivisionID", value)
                RaiseEvent DivisionIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The attorney IDs and FirstPlaintiffID each raise their own changed event only when the
        ''' stored integer actually differs.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DefendantAttorneyID As Integer
            Get
                Return CIntFromObj(GetValue("DefendantAttorneyID"))
            End Get
            Set(ByVal value As Integer)
                If value = DefendantAttorneyID Then Exit Property
                SetValue("DefendantAttorneyID", value)
                RaiseEvent DefendantAttorneyIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PlaintiffAttorneyID As Integer
            Get
                Return CIntFromObj(GetValue("PlaintiffAttorneyID"))
            End Get
            Set(ByVal value As Integer)
                If value = PlaintiffAttorneyID Then Exit Property
                SetValue("PlaintiffAttorneyID", value)
                RaiseEvent PlaintiffAttorneyIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FirstPlaintiffID As Integer
            Get
                Return CIntFromObj(GetValue("FirstPlaintiffID"))
            End Get
            Set(ByVal value As Integer)
                If value = FirstPlaintiffID Then Exit Property
                SetValue("FirstPlaintiffID", value)
                RaiseEvent FirstPlaintiffIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UniformCaseNumber As String
            Get
                Return CStrFromObj(GetValue("UniformCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("UniformCaseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Bit columns are read back through CBoolFromObj and stored as the Boolean itself.
        ''' PurgeDocumentationComplete has no change event, unlike ActiveProcess.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PurgeDocumentationComplete As Boolean
            Get
                Return CBoolFromObj(GetValue("PurgeDocumentationComplete"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PurgeDocumentationComplete", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PurgeID As Integer
            Get
                Return CIntFromObj(GetValue("PurgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PurgeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RetentionDate As Date
            Get
                Return CDateFromObj(GetValue("RetentionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("RetentionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentToCollectionDate As Date
            Get
                Return CDateFromObj(GetValue("SentToCollectionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SentToCollectionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' SentToCollectionAmount is stored as the Decimal given. It is independent of
        ''' SentToCollectionDate and SentToCollectionAgencyID, and none of the three is set by the
        ''' others.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property SentToCollectionAmount As Decimal
            Get
                Return CDecFromObj(GetValue("SentToCollectionAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("SentToCollectionAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property GeneralNotes As String
            Get
                Return CStrFromObj(GetValue("GeneralNotes"))
            End Get
            Set(ByVal value As String)
                SetValue("GeneralNotes", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SentToCollectionAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("SentToCollectionAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentToCollectionAgencyID", value)
            End Set
        End Property

        ''' <summary>
        ''' ActiveProcess is the change-detected Boolean. Writing the value it already holds neither
        ''' calls SetValue nor raises ActiveProcessChanged.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ActiveProcess As Boolean
            Get
                Return CBoolFromObj(GetValue("ActiveProcess"))
            End Get
            Set(ByVal value As Boolean)
                If value = ActiveProcess Then Exit Property
                SetValue("ActiveProcess", value)
                RaiseEvent ActiveProcessChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SAOCaseNumber As String
            Get
                Return CStrFromObj(GetValue("SAOCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("SAOCaseNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' CaseSecurity is an integer with an early exit and an event, so listeners are told only
        ''' when the number changes.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseSecurity As Integer
            Get
                Return CIntFromObj(GetValue("CaseSecurity"))
            End Get
            Set(ByVal value As Integer)
                If value = CaseSecurity Then Exit Property
                SetValue("CaseSecurity", value)
                RaiseEvent CaseSecurityChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' CaseStyle follows the CaseStatus rules, including Nothing and an empty string counting
        ''' as equal.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseStyle As String
            Get
                Return CStrFromObj(GetValue("CaseStyle"))
            End Get
            Set(ByVal value As String)
                If value = CaseStyle Then Exit Property
                SetValue("CaseStyle", value)
                RaiseEvent CaseStyleChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The create and modify dates and user IDs are plain columns. Nothing in this class stamps
        ''' them, so whatever code saves the case must set them.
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

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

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

        ''' <summary>
        ''' CourtDocketManagerID is the last column and a plain integer with no change event.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtDocketManagerID As Integer
            Get
                Return CIntFromObj(GetValue("CourtDocketManagerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtDocketManagerID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCase
        Inherits cBaseCase

        ''' <summary>
        ''' The parameterless constructor does no setup of its own.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseCase, so the rule that only a non-Nothing globals
        ''' argument replaces the shared GlobalClass applies here too.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCases
        Inherits FENRIZABaseClassCollection(Of cCase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the item constructors, this does not pass the database to a base constructor. The
        ''' implicit parameterless base constructor runs first, and the database is then written
        ''' straight into the inherited _DB field.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Assigns the shared GlobalClass through the item type, so creating a collection with
            ' globals changes them for every item as well.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds a collection tied to a parent item and leaves all setup to the base collection
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
