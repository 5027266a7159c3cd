' Generated layer of the court's business objects: the columns of tblCaseCharge as properties.
' The business rules of cCaseCharge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseCharge. Nine setters compare with the current value, write only on a difference
    ''' and then raise a matching Changed event: ArrestDate, CourtFinalPlea, CourtActionTaken,
    ''' ProsecutorStatuteID, CourtStatuteID, CourtChargeStatus, CourtDecisionDate,
    ''' DispositionPartyNameID and ProsecutorFinalAction. Every other setter writes on each
    ''' assignment and raises nothing. Date setters turn Date.MinValue into Nothing. Integer,
    ''' decimal, boolean and string setters store the value unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblCaseCharge")>
    Public Class cBaseCaseCharge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared on FENRIZABaseClassItem, as the collection constructor below
            ' shows by reaching it through the type name. So globals passed here apply to every
            ' item, while Nothing leaves the current value alone.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Assigns straight to the inherited ID and carries no DBColumn attribute, so it names no
        ''' column of its own.
        ''' </summary>
        Public Property CaseChargeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' First of the statute IDs kept per charge: initial, prosecutor, court, plus StatuteID.
        ''' Unlike the prosecutor and court ones, this one has no equality check or change event.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property InitialStatuteID As Integer
            Get
                Return CIntFromObj(GetValue("InitialStatuteID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InitialStatuteID", value)
            End Set
        End Property

        ''' <summary>
        ''' An Integer cannot hold Nothing, so this setter always writes a number, and 0 is stored
        ''' as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CitationID As Integer
            Get
                Return CIntFromObj(GetValue("CitationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CitationID", value)
            End Set
        End Property

        ''' <summary>
        ''' One of four status columns, with prosecutor, court and ChargeStatus. Setting one never
        ''' updates another.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property InitialChargeStatus As String
            Get
                Return CStrFromObj(GetValue("InitialChargeStatus"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialChargeStatus", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored without a change check, so assigning the same agency ID again still calls
        ''' SetValue.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ArrestingAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("ArrestingAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ArrestingAgencyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text stored exactly as passed, with no trimming or case change here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property OBTSNumber As String
            Get
                Return CStrFromObj(GetValue("OBTSNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("OBTSNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' The only setter in the class that writes two columns. It has no equality check, so every
        ''' assignment rewrites both and raises no event.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ChargeCount As Integer
            Get
                Return CIntFromObj(GetValue("ChargeCount"))
            End Get
            Set(ByVal value As Integer)
                ' Because ProsecutorSequenceNumber is overwritten here, order matters.
                ' ProsecutorSequenceNumber = 5 followed by ChargeCount = 3 leaves both columns at
                ' 3, while the reverse order leaves 5 and 3.
                SetValue("ChargeCount", value)
                ' The count is the prosecutor's sequence number, which the in-court screens read.
                SetValue("ProsecutorSequenceNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property OffenseDate As Date
            Get
                Return CDateFromObj(GetValue("OffenseDate"))
            End Get
            Set(ByVal value As Date)
                ' Assigning Date.MinValue clears OffenseDate. Unlike ArrestDate, the same date
                ' assigned twice is written twice and raises nothing.
                SetValue("OffenseDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ArrestDate As Date
            Get
                Return CDateFromObj(GetValue("ArrestDate"))
            End Get
            Set(ByVal value As Date)
                ' The check uses the getter's converted value, so a repeated assignment returns
                ' before SetValue and before ArrestDateChanged. An override of this Overridable
                ' property skips both unless it calls MyBase.
                If value = ArrestDate Then Exit Property
                ' Runs only after the check passed, so MinValue reaches this line only when the
                ' getter returned some other date. It is then written as Nothing.
                SetValue("ArrestDate", If(value = Date.MinValue, Nothing, CObj(value)))
                ' Raised after SetValue returns, so handlers run once the new value has been
                ' handed to the column store.
                RaiseEvent ArrestDateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ArrestingCaseNumber As String
            Get
                Return CStrFromObj(GetValue("ArrestingCaseNumber"))
            End Get
            Set(ByVal value As String)
                ' Kept separately from CaseNumber and BookingNumber; none of these setters touches
                ' the others.
                SetValue("ArrestingCaseNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                ' Case link as an integer, stored without a change check or event.
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtActionTakenDescription As String
            Get
                Return CStrFromObj(GetValue("CourtActionTakenDescription"))
            End Get
            Set(ByVal value As String)
                ' Not updated by the CourtActionTaken setter below. The description and the action
                ' are two independent columns.
                SetValue("CourtActionTakenDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtFinalPleaDescription As String
            Get
                Return CStrFromObj(GetValue("CourtFinalPleaDescription"))
            End Get
            Set(ByVal value As String)
                ' Likewise independent of CourtFinalPlea, so changing the plea leaves this text as
                ' it was.
                SetValue("CourtFinalPleaDescription", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ArrestPartyNameID As Integer
            Get
                Return CIntFromObj(GetValue("ArrestPartyNameID"))
            End Get
            Set(ByVal value As Integer)
                ' Stored as given. DispositionPartyNameID raises an event on change, but this
                ' party ID does not.
                SetValue("ArrestPartyNameID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtFinalPlea As String
            Get
                Return CStrFromObj(GetValue("CourtFinalPlea"))
            End Get
            Set(ByVal value As String)
                ' VB's string = treats Nothing as equal to an empty string. So if the getter
                ' returns Nothing, assigning an empty string exits here without a write or
                ' CourtFinalPleaChanged.
                If value = CourtFinalPlea Then Exit Property
                SetValue("CourtFinalPlea", value)
                RaiseEvent CourtFinalPleaChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InitialSequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("InitialSequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                ' Neither ChargeCount nor ProsecutorSequenceNumber writes this column; it changes
                ' only through this setter.
                SetValue("InitialSequenceNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseProcessActionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseProcessActionID"))
            End Get
            Set(ByVal value As Integer)
                ' Process action link stored with no change check; 0 is written as 0.
                SetValue("CaseProcessActionID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                ' Text stored as passed. It neither derives from nor updates CaseID.
                SetValue("CaseNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProsecutorSequenceNumber As Integer
            Get
                Return CIntFromObj(GetValue("ProsecutorSequenceNumber"))
            End Get
            Set(ByVal value As Integer)
                ' Writes only its own column, so ChargeCount is not changed back. After
                ' ChargeCount = 3 and then ProsecutorSequenceNumber = 7, the two columns hold 3
                ' and 7.
                SetValue("ProsecutorSequenceNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property RestitutionID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionID"))
            End Get
            Set(ByVal value As Integer)
                ' RestitutionID and RestitutionAmount are written independently; setting one
                ' neither clears nor checks the other.
                SetValue("RestitutionID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property RestitutionAmount As Decimal
            Get
                Return CDecFromObj(GetValue("RestitutionAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Decimal stored as given. 0 is written as 0, not Nothing, and negative values
                ' pass through as they are.
                SetValue("RestitutionAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtActionTaken As String
            Get
                Return CStrFromObj(GetValue("CourtActionTaken"))
            End Get
            Set(ByVal value As String)
                ' Same string comparison as CourtFinalPlea: Nothing and an empty string count as
                ' equal. Switching between them here writes nothing and raises no event.
                If value = CourtActionTaken Then Exit Property
                SetValue("CourtActionTaken", value)
                RaiseEvent CourtActionTakenChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property DirectFiling As Boolean
            Get
                Return CBoolFromObj(GetValue("DirectFiling"))
            End Get
            Set(ByVal value As Boolean)
                ' Boolean written on every assignment, True or False, with no event.
                SetValue("DirectFiling", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorChargeStatus As String
            Get
                Return CStrFromObj(GetValue("ProsecutorChargeStatus"))
            End Get
            Set(ByVal value As String)
                ' Writes only this column. CourtChargeStatus, which raises an event, is a separate
                ' column.
                SetValue("ProsecutorChargeStatus", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InitialDrugType As String
            Get
                Return CStrFromObj(GetValue("InitialDrugType"))
            End Get
            Set(ByVal value As String)
                ' One of three drug type columns, with prosecutor and court, that the setters keep
                ' apart.
                SetValue("InitialDrugType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorDrugType As String
            Get
                Return CStrFromObj(GetValue("ProsecutorDrugType"))
            End Get
            Set(ByVal value As String)
                ' Prosecutor-stage drug type, stored without comparing to the old value.
                SetValue("ProsecutorDrugType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ChargePoints As Integer
            Get
                Return CIntFromObj(GetValue("ChargePoints"))
            End Get
            Set(ByVal value As Integer)
                ' Points stored as given; nothing here computes them from the charge level or
                ' degree.
                SetValue("ChargePoints", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProsecutorStatuteID As Integer
            Get
                Return CIntFromObj(GetValue("ProsecutorStatuteID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer compare against the getter. Assigning the current ID, including 0 when
                ' the getter yields 0, returns before any write or ProsecutorStatuteIDChanged.
                If value = ProsecutorStatuteID Then Exit Property
                SetValue("ProsecutorStatuteID", value)
                RaiseEvent ProsecutorStatuteIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtStatuteID As Integer
            Get
                Return CIntFromObj(GetValue("CourtStatuteID"))
            End Get
            Set(ByVal value As Integer)
                ' Same early exit as the prosecutor statute. The court statute and the prosecutor
                ' statute never update each other.
                If value = CourtStatuteID Then Exit Property
                SetValue("CourtStatuteID", value)
                RaiseEvent CourtStatuteIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtChargeStatus As String
            Get
                Return CStrFromObj(GetValue("CourtChargeStatus"))
            End Get
            Set(ByVal value As String)
                ' String compare where Nothing equals an empty string, so CourtChargeStatusChanged
                ' fires only for a status that differs in that sense.
                If value = CourtChargeStatus Then Exit Property
                SetValue("CourtChargeStatus", value)
                RaiseEvent CourtChargeStatusChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorStatuteDescription As String
            Get
                Return CStrFromObj(GetValue("ProsecutorStatuteDescription"))
            End Get
            Set(ByVal value As String)
                ' Not refreshed when ProsecutorStatuteID changes; the two columns are set
                ' separately.
                SetValue("ProsecutorStatuteDescription", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CourtDecisionDate As Date
            Get
                Return CDateFromObj(GetValue("CourtDecisionDate"))
            End Get
            Set(ByVal value As Date)
                ' Compared before the MinValue conversion. If the getter already returns
                ' Date.MinValue, assigning MinValue exits here and nothing is written.
                If value = CourtDecisionDate Then Exit Property
                ' Any other new date is boxed, while Date.MinValue from a caller clears the
                ' column.
                SetValue("CourtDecisionDate", If(value = Date.MinValue, Nothing, CObj(value)))
                RaiseEvent CourtDecisionDateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DispositionPartyNameID As Integer
            Get
                Return CIntFromObj(GetValue("DispositionPartyNameID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer check, then the write, then DispositionPartyNameIDChanged. A repeat of
                ' the same ID raises nothing.
                If value = DispositionPartyNameID Then Exit Property
                SetValue("DispositionPartyNameID", value)
                RaiseEvent DispositionPartyNameIDChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SentencingJudgeID As Integer
            Get
                Return CIntFromObj(GetValue("SentencingJudgeID"))
            End Get
            Set(ByVal value As Integer)
                ' Sentencing and disposition judges are two separate columns, and this one raises
                ' no event.
                SetValue("SentencingJudgeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtDrugType As String
            Get
                Return CStrFromObj(GetValue("CourtDrugType"))
            End Get
            Set(ByVal value As String)
                ' Court-stage drug type, kept apart from the initial and prosecutor drug types.
                SetValue("CourtDrugType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property StatuteID As Integer
            Get
                Return CIntFromObj(GetValue("StatuteID"))
            End Get
            Set(ByVal value As Integer)
                ' A statute ID column beside InitialStatuteID, ProsecutorStatuteID and
                ' CourtStatuteID; none of those setters writes it.
                SetValue("StatuteID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BookingNumber As String
            Get
                Return CStrFromObj(GetValue("BookingNumber"))
            End Get
            Set(ByVal value As String)
                ' Booking number text, stored exactly as given.
                SetValue("BookingNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InitialOffenseActivity As String
            Get
                Return CStrFromObj(GetValue("InitialOffenseActivity"))
            End Get
            Set(ByVal value As String)
                ' One of three offense activity columns, with prosecutor and court. Each setter
                ' writes only its own column.
                SetValue("InitialOffenseActivity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorOffenseActivity As String
            Get
                Return CStrFromObj(GetValue("ProsecutorOffenseActivity"))
            End Get
            Set(ByVal value As String)
                ' Prosecutor stage, written with no change check.
                SetValue("ProsecutorOffenseActivity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtOffenseActivity As String
            Get
                Return CStrFromObj(GetValue("CourtOffenseActivity"))
            End Get
            Set(ByVal value As String)
                ' Court stage, written on every assignment.
                SetValue("CourtOffenseActivity", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property BondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' This class has five bond amount columns: BondAmount, AmendedBondAmount,
                ' CaseOrRelatedBondAmount, CaseBondAmount and SetBondAmount. No setter copies one
                ' into another.
                SetValue("BondAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InitialStatuteCode As String
            Get
                Return CStrFromObj(GetValue("InitialStatuteCode"))
            End Get
            Set(ByVal value As String)
                ' Not derived from InitialStatuteID; both are written only by their own setters.
                SetValue("InitialStatuteCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CurrentPhaseStatuteDescription As String
            Get
                Return CStrFromObj(GetValue("CurrentPhaseStatuteDescription"))
            End Get
            Set(ByVal value As String)
                ' Stored as given. Nothing here chooses which phase's description goes in.
                SetValue("CurrentPhaseStatuteDescription", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentenceEffectiveDate As Date
            Get
                Return CDateFromObj(GetValue("SentenceEffectiveDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue clears SentenceEffectiveDate. Any other date is stored even if it
                ' equals the current one.
                SetValue("SentenceEffectiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ChargeStatus As String
            Get
                Return CStrFromObj(GetValue("ChargeStatus"))
            End Get
            Set(ByVal value As String)
                ' ChargeStatus is a fourth status column, separate from the initial, prosecutor
                ' and court statuses, and it raises no event.
                SetValue("ChargeStatus", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ProsecutorFinalDecisionDate As Date
            Get
                Return CDateFromObj(GetValue("ProsecutorFinalDecisionDate"))
            End Get
            Set(ByVal value As Date)
                ' Same MinValue rule as the other dates. The ProsecutorFinalAction event does not
                ' touch this date.
                SetValue("ProsecutorFinalDecisionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SentencingSchoolHours As Integer
            Get
                Return CIntFromObj(GetValue("SentencingSchoolHours"))
            End Get
            Set(ByVal value As Integer)
                ' An hours count stored as given, separate from the BDI and ADI hours below.
                SetValue("SentencingSchoolHours", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property BDISchoolSelected As Boolean
            Get
                Return CBoolFromObj(GetValue("BDISchoolSelected"))
            End Get
            Set(ByVal value As Boolean)
                ' The flag and BDISchoolHours are independent, so setting the flag to False leaves
                ' the hours as they were.
                SetValue("BDISchoolSelected", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property BDISchoolHours As Integer
            Get
                Return CIntFromObj(GetValue("BDISchoolHours"))
            End Get
            Set(ByVal value As Integer)
                ' Hours are written even when BDISchoolSelected is False; nothing here ties the
                ' two together.
                SetValue("BDISchoolHours", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ADISchoolSelected As Boolean
            Get
                Return CBoolFromObj(GetValue("ADISchoolSelected"))
            End Get
            Set(ByVal value As Boolean)
                ' Same pattern as BDI: the flag and ADISchoolHours are separate columns.
                SetValue("ADISchoolSelected", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ADISchoolHours As Integer
            Get
                Return CIntFromObj(GetValue("ADISchoolHours"))
            End Get
            Set(ByVal value As Integer)
                ' Written as given, so 0 hours is stored as 0.
                SetValue("ADISchoolHours", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision1 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision1"))
            End Get
            Set(ByVal value As String)
                ' Provisions 1 to 5 and special provisions 1 to 7 are separate text columns. Each
                ' setter writes only its own slot.
                SetValue("SentenceProvision1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision2 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision2"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision2", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property VictimImpactPanelSelected As Boolean
            Get
                Return CBoolFromObj(GetValue("VictimImpactPanelSelected"))
            End Get
            Set(ByVal value As Boolean)
                ' Boolean flag stored on each assignment, with no event.
                SetValue("VictimImpactPanelSelected", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocumentID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentID"))
            End Get
            Set(ByVal value As Integer)
                ' Document link stored as an integer; 0 is written as 0.
                SetValue("DocumentID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CompleteByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CompleteByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' The completing user and the check-out user are separate IDs, each written only
                ' by its own setter.
                SetValue("CompleteByUserID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckOutByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CheckOutByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' Setting this does not stamp CheckOutDate, which is set on its own.
                SetValue("CheckOutByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CheckOutDate As Date
            Get
                Return CDateFromObj(GetValue("CheckOutDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue clears the check-out date, and CheckOutByUserID is left as it is.
                SetValue("CheckOutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CitationNumber As String
            Get
                Return CStrFromObj(GetValue("CitationNumber"))
            End Get
            Set(ByVal value As String)
                ' Citation number text kept apart from CitationID; neither setter updates the
                ' other.
                SetValue("CitationNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentenceImposedDate As Date
            Get
                Return CDateFromObj(GetValue("SentenceImposedDate"))
            End Get
            Set(ByVal value As Date)
                ' Same MinValue rule as the other date columns, with no change check.
                SetValue("SentenceImposedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmendedBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("AmendedBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Amended amount stored beside BondAmount, which this setter does not change.
                SetValue("AmendedBondAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtChargeDegree As String
            Get
                Return CStrFromObj(GetValue("CourtChargeDegree"))
            End Get
            Set(ByVal value As String)
                ' Degree text for the court stage. CourtChargeLevel holds a separate integer
                ' level.
                SetValue("CourtChargeDegree", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorChargeDegree As String
            Get
                Return CStrFromObj(GetValue("ProsecutorChargeDegree"))
            End Get
            Set(ByVal value As String)
                ' Prosecutor degree text, written on every assignment.
                SetValue("ProsecutorChargeDegree", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorFinalActionDescription As String
            Get
                Return CStrFromObj(GetValue("ProsecutorFinalActionDescription"))
            End Get
            Set(ByVal value As String)
                ' Not refreshed by the ProsecutorFinalAction setter, which writes only its own
                ' column.
                SetValue("ProsecutorFinalActionDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseOrRelatedBondTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CaseOrRelatedBondTypeDescription"))
            End Get
            Set(ByVal value As String)
                ' This description and CaseOrRelatedBondAmount below are written independently.
                SetValue("CaseOrRelatedBondTypeDescription", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property CaseOrRelatedBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("CaseOrRelatedBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CaseOrRelatedBondAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property CostOfSupervisionRate As Decimal
            Get
                Return CDecFromObj(GetValue("CostOfSupervisionRate"))
            End Get
            Set(ByVal value As Decimal)
                ' Rate stored as a Decimal exactly as passed; no rounding happens here.
                SetValue("CostOfSupervisionRate", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CommunityServiceHours As Integer
            Get
                Return CIntFromObj(GetValue("CommunityServiceHours"))
            End Get
            Set(ByVal value As Integer)
                ' Hours stored as given, with no event.
                SetValue("CommunityServiceHours", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceNotes As String
            Get
                Return CStrFromObj(GetValue("SentenceNotes"))
            End Get
            Set(ByVal value As String)
                ' Free text notes stored exactly as passed.
                SetValue("SentenceNotes", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProbationLengthYears As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthYears"))
            End Get
            Set(ByVal value As Integer)
                ' Years, months and days are three columns with no carrying. ProbationLengthMonths
                ' = 14 stores 14 and leaves ProbationLengthYears unchanged, and no total in days
                ' is kept.
                SetValue("ProbationLengthYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProbationLengthMonths As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationLengthMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProbationLengthDays As Integer
            Get
                Return CIntFromObj(GetValue("ProbationLengthDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProbationLengthDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MaxConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                ' Maximum confinement uses the same years, months and days split. Its values are
                ' not compared with the minimum, so a maximum of 1 year and a minimum of 2 years
                ' are both stored.
                SetValue("MaxConfinementYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MaxConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxConfinementMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MaxConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("MaxConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MinConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                ' Minimum confinement parts, each stored as given.
                SetValue("MinConfinementYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MinConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinConfinementMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MinConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("MinConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SuspendConfinementYears As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementYears"))
            End Get
            Set(ByVal value As Integer)
                ' Suspended confinement parts are kept apart from the maximum and minimum. Nothing
                ' here subtracts them from either.
                SetValue("SuspendConfinementYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SuspendConfinementMonths As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SuspendConfinementMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SuspendConfinementDays As Integer
            Get
                Return CIntFromObj(GetValue("SuspendConfinementDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SuspendConfinementDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreditTimeServedYears As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedYears"))
            End Get
            Set(ByVal value As Integer)
                ' Credit for time served is stored in three parts and is not applied to any
                ' confinement value here.
                SetValue("CreditTimeServedYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreditTimeServedMonths As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreditTimeServedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreditTimeServedDays As Integer
            Get
                Return CIntFromObj(GetValue("CreditTimeServedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreditTimeServedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DrugTraffickingTermYears As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermYears"))
            End Get
            Set(ByVal value As Integer)
                ' Drug trafficking term parts, with the same three-column split and no carrying.
                SetValue("DrugTraffickingTermYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DrugTraffickingTermMonths As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DrugTraffickingTermMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DrugTraffickingTermDays As Integer
            Get
                Return CIntFromObj(GetValue("DrugTraffickingTermDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DrugTraffickingTermDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CommunityControlYears As Integer
            Get
                Return CIntFromObj(GetValue("CommunityControlYears"))
            End Get
            Set(ByVal value As Integer)
                ' Community control parts, each written only by its own setter.
                SetValue("CommunityControlYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CommunityControlMonths As Integer
            Get
                Return CIntFromObj(GetValue("CommunityControlMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CommunityControlMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CommunityControlDays As Integer
            Get
                Return CIntFromObj(GetValue("CommunityControlDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CommunityControlDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseSuspendedYears As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedYears"))
            End Get
            Set(ByVal value As Integer)
                ' License suspension parts. The LicenseRestricted values below are independent of
                ' these.
                SetValue("LicenseSuspendedYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseSuspendedMonths As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseSuspendedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseSuspendedDays As Integer
            Get
                Return CIntFromObj(GetValue("LicenseSuspendedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseSuspendedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseRestrictedYears As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedYears"))
            End Get
            Set(ByVal value As Integer)
                ' License restriction parts. LicenseRestrictedCode is a separate text column.
                SetValue("LicenseRestrictedYears", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseRestrictedMonths As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseRestrictedMonths", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property LicenseRestrictedDays As Integer
            Get
                Return CIntFromObj(GetValue("LicenseRestrictedDays"))
            End Get
            Set(ByVal value As Integer)
                SetValue("LicenseRestrictedDays", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InitialChargeLevel As Integer
            Get
                Return CIntFromObj(GetValue("InitialChargeLevel"))
            End Get
            Set(ByVal value As Integer)
                ' Three charge level integers (initial, prosecutor, court) sit beside the three
                ' degree texts. No setter derives one from another.
                SetValue("InitialChargeLevel", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ProsecutorChargeLevel As Integer
            Get
                Return CIntFromObj(GetValue("ProsecutorChargeLevel"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ProsecutorChargeLevel", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtChargeLevel As Integer
            Get
                Return CIntFromObj(GetValue("CourtChargeLevel"))
            End Get
            Set(ByVal value As Integer)
                ' The court level is stored with no event, unlike CourtStatuteID and
                ' CourtChargeStatus.
                SetValue("CourtChargeLevel", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property InitialChargeDegree As String
            Get
                Return CStrFromObj(GetValue("InitialChargeDegree"))
            End Get
            Set(ByVal value As String)
                ' Initial degree text, stored as passed.
                SetValue("InitialChargeDegree", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property FineAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FineAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Fine stored as a Decimal as given; 0 is written as 0.
                SetValue("FineAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DispositionJudgeID As Integer
            Get
                Return CIntFromObj(GetValue("DispositionJudgeID"))
            End Get
            Set(ByVal value As Integer)
                ' Disposition judge, separate from SentencingJudgeID.
                SetValue("DispositionJudgeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketText As String
            Get
                Return CStrFromObj(GetValue("DocketText"))
            End Get
            Set(ByVal value As String)
                ' Docket text stored exactly as passed, with no length check here.
                SetValue("DocketText", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property CaseBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("CaseBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Case bond amount, one of the five bond amount columns, written on every
                ' assignment.
                SetValue("CaseBondAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CaseBondTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CaseBondTypeDescription"))
            End Get
            Set(ByVal value As String)
                ' Description of the case bond type, written independently of CaseBondAmount.
                SetValue("CaseBondTypeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision7 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision7"))
            End Get
            Set(ByVal value As String)
                ' Special provision 7, written only by its own setter like the other numbered
                ' slots.
                SetValue("SpecialSentenceProvision7", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision3 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision3"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision3", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision4 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision4"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision4", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentenceProvision5 As String
            Get
                Return CStrFromObj(GetValue("SentenceProvision5"))
            End Get
            Set(ByVal value As String)
                SetValue("SentenceProvision5", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision1 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision1"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision2 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision2"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision3 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision3"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision3", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision4 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision4"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision4", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision5 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision5"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision5", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialSentenceProvision6 As String
            Get
                Return CStrFromObj(GetValue("SpecialSentenceProvision6"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialSentenceProvision6", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LicenseRestrictedCode As String
            Get
                Return CStrFromObj(GetValue("LicenseRestrictedCode"))
            End Get
            Set(ByVal value As String)
                ' Restriction code text, not derived from the restricted years, months or days.
                SetValue("LicenseRestrictedCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CountyOfSupervision As String
            Get
                Return CStrFromObj(GetValue("CountyOfSupervision"))
            End Get
            Set(ByVal value As String)
                ' County text stored as given.
                SetValue("CountyOfSupervision", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property SetBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("SetBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Set bond amount, one of the five bond columns, kept apart from BondAmount and
                ' AmendedBondAmount.
                SetValue("SetBondAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorFinalAction As String
            Get
                Return CStrFromObj(GetValue("ProsecutorFinalAction"))
            End Get
            Set(ByVal value As String)
                ' Same string compare as the other text setters with events. Nothing and an empty
                ' string are equal here, so swapping them raises no ProsecutorFinalActionChanged.
                If value = ProsecutorFinalAction Then Exit Property
                SetValue("ProsecutorFinalAction", value)
                ' Raised after the write. ProsecutorFinalActionDescription and
                ' ProsecutorFinalDecisionDate stay as they were.
                RaiseEvent ProsecutorFinalActionChanged(Me, EventArgs.Empty)
            End Set
        End Property

    End Class

    Partial Public Class cCaseCharge
        Inherits cBaseCaseCharge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to cBaseCaseCharge, which sets the database and, if given,
            ' the shared globals.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    ''' <summary>
    ''' Non-partial collection base for cCaseCharge items. It offers only parameterless and
    ''' parent-item constructors, and cCaseCharges adds the database one.
    ''' </summary>
    Public Class cBaseCaseCharges
        Inherits FENRIZABaseClassCollection(Of cCaseCharge)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Hands the parent item to FENRIZABaseClassCollection; nothing else is set.
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cCaseCharges
        Inherits cBaseCaseCharges

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in the inherited _DB field, after the parameterless constructor
            ' of cBaseCaseCharges has run implicitly.
            _DB = pDataBase
            ' GlobalClass is Shared, so supplying globals from a collection changes them for every
            ' item object.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent through cBaseCaseCharges on to the collection base.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
