' Generated: the child collections (loaded by CaseID) and the referenced objects of cCase.
Namespace FENRIZA.Court.Business

    Partial Public Class cCase
        ''' <summary>
        ''' Backing field for Appeals. Each child-collection property in this class passes its own
        ''' field and Me to ChildList and returns the result; only PaymentPlans fills its field
        ''' itself first.
        ''' </summary>
        Private _Appeals As cAppeals

        ''' <summary>
        ''' ForeignKeyTable names the table that holds the child rows, here tblAppeal. The same
        ''' attribute on each collection below names that collection's own table.
        ''' </summary>
        <ForeignKeyTable("tblAppeal")>
        Public ReadOnly Property Appeals As cAppeals
            Get
                Return ChildList(_Appeals, Me)
            End Get
        End Property

        Private _CaseAdditionalFields As cCaseAdditionalFields

        <ForeignKeyTable("tblCaseAdditionalField")>
        Public ReadOnly Property CaseAdditionalFields As cCaseAdditionalFields
            Get
                Return ChildList(_CaseAdditionalFields, Me)
            End Get
        End Property

        Private _CaseAlerts As cCaseAlerts

        <ForeignKeyTable("tblCaseAlert")>
        Public ReadOnly Property CaseAlerts As cCaseAlerts
            Get
                Return ChildList(_CaseAlerts, Me)
            End Get
        End Property

        Private _CaseBonds As cCaseBonds

        <ForeignKeyTable("tblCaseBond")>
        Public ReadOnly Property CaseBonds As cCaseBonds
            Get
                Return ChildList(_CaseBonds, Me)
            End Get
        End Property

        ''' <summary>
        ''' cCaseProcessActionCaseCharge.CaseCharge does not take its object from this list. It
        ''' builds and loads its own cCaseCharge by CaseChargeID.
        ''' </summary>
        Private _CaseCharges As cCaseCharges

        <ForeignKeyTable("tblCaseCharge")>
        Public ReadOnly Property CaseCharges As cCaseCharges
            Get
                Return ChildList(_CaseCharges, Me)
            End Get
        End Property

        Private _CaseCompliances As cCaseCompliances

        <ForeignKeyTable("tblCaseCompliance")>
        Public ReadOnly Property CaseCompliances As cCaseCompliances
            Get
                Return ChildList(_CaseCompliances, Me)
            End Get
        End Property

        Private _CaseDockets As cCaseDockets

        <ForeignKeyTable("tblCaseDocket")>
        Public ReadOnly Property CaseDockets As cCaseDockets
            Get
                Return ChildList(_CaseDockets, Me)
            End Get
        End Property

        Private _CaseEmailDocuments As cCaseEmailDocuments

        <ForeignKeyTable("tblCaseEmailDocument")>
        Public ReadOnly Property CaseEmailDocuments As cCaseEmailDocuments
            Get
                Return ChildList(_CaseEmailDocuments, Me)
            End Get
        End Property

        Private _CaseEmails As cCaseEmails

        <ForeignKeyTable("tblCaseEmail")>
        Public ReadOnly Property CaseEmails As cCaseEmails
            Get
                Return ChildList(_CaseEmails, Me)
            End Get
        End Property

        Private _CaseEvents As cCaseEvents

        <ForeignKeyTable("tblCaseEvent")>
        Public ReadOnly Property CaseEvents As cCaseEvents
            Get
                Return ChildList(_CaseEvents, Me)
            End Get
        End Property

        Private _CaseEvidences As cCaseEvidences

        <ForeignKeyTable("tblCaseEvidence")>
        Public ReadOnly Property CaseEvidences As cCaseEvidences
            Get
                Return ChildList(_CaseEvidences, Me)
            End Get
        End Property

        Private _CaseFees As cCaseFees

        <ForeignKeyTable("tblCaseFee")>
        Public ReadOnly Property CaseFees As cCaseFees
            Get
                Return ChildList(_CaseFees, Me)
            End Get
        End Property

        Private _CaseFileTrails As cCaseFileTrails

        <ForeignKeyTable("tblCaseFileTrail")>
        Public ReadOnly Property CaseFileTrails As cCaseFileTrails
            Get
                Return ChildList(_CaseFileTrails, Me)
            End Get
        End Property

        Private _CaseHoldingAccounts As cCaseHoldingAccounts

        <ForeignKeyTable("tblCaseHoldingAccount")>
        Public ReadOnly Property CaseHoldingAccounts As cCaseHoldingAccounts
            Get
                Return ChildList(_CaseHoldingAccounts, Me)
            End Get
        End Property

        Private _CaseMarriages As cCaseMarriages

        <ForeignKeyTable("tblCaseMarriage")>
        Public ReadOnly Property CaseMarriages As cCaseMarriages
            Get
                Return ChildList(_CaseMarriages, Me)
            End Get
        End Property

        Private _CaseMotions As cCaseMotions

        <ForeignKeyTable("tblCaseMotion")>
        Public ReadOnly Property CaseMotions As cCaseMotions
            Get
                Return ChildList(_CaseMotions, Me)
            End Get
        End Property

        Private _CaseNotes As cCaseNotes

        <ForeignKeyTable("tblCaseNote")>
        Public ReadOnly Property CaseNotes As cCaseNotes
            Get
                Return ChildList(_CaseNotes, Me)
            End Get
        End Property

        Private _CaseNotifications As cCaseNotifications

        <ForeignKeyTable("tblCaseNotification")>
        Public ReadOnly Property CaseNotifications As cCaseNotifications
            Get
                Return ChildList(_CaseNotifications, Me)
            End Get
        End Property

        Private _CaseParcels As cCaseParcels

        <ForeignKeyTable("tblCaseParcel")>
        Public ReadOnly Property CaseParcels As cCaseParcels
            Get
                Return ChildList(_CaseParcels, Me)
            End Get
        End Property

        ''' <summary>
        ''' Backing field for CaseParties. The ParentCase getters of cCaseParty, cCaseProcessAction,
        ''' cCaseRearrest, cCaseReopen, cCaseTask and cCaseUCR first ask GetParentOfType for an
        ''' enclosing cCase, and they load a case by CaseID only when that returns Nothing.
        ''' </summary>
        Private _CaseParties As cCaseParties

        <ForeignKeyTable("tblCaseParty")>
        Public ReadOnly Property CaseParties As cCaseParties
            Get
                Return ChildList(_CaseParties, Me)
            End Get
        End Property

        Private _CaseProcessActions As cCaseProcessActions

        <ForeignKeyTable("tblCaseProcessAction")>
        Public ReadOnly Property CaseProcessActions As cCaseProcessActions
            Get
                Return ChildList(_CaseProcessActions, Me)
            End Get
        End Property

        Private _CaseRearrests As cCaseRearrests

        <ForeignKeyTable("tblCaseRearrest")>
        Public ReadOnly Property CaseRearrests As cCaseRearrests
            Get
                Return ChildList(_CaseRearrests, Me)
            End Get
        End Property

        ''' <summary>
        ''' Backing field for CaseReopens. Each cCaseReopen carries its own CaseReopenCaseCharges
        ''' and CaseReopenCasePartys, which gives a second level of child lists under the case.
        ''' </summary>
        Private _CaseReopens As cCaseReopens

        <ForeignKeyTable("tblCaseReopen")>
        Public ReadOnly Property CaseReopens As cCaseReopens
            Get
                Return ChildList(_CaseReopens, Me)
            End Get
        End Property

        Private _CaseTasks As cCaseTasks

        <ForeignKeyTable("tblCaseTask")>
        Public ReadOnly Property CaseTasks As cCaseTasks
            Get
                Return ChildList(_CaseTasks, Me)
            End Get
        End Property

        ''' <summary>The cCaseType of CaseTypeID, from the global list.</summary>
        Public ReadOnly Property CaseType As cCaseType
            Get
                ' CType throws if GlobalClass holds an object that is not a cGlobal. GetByID
                ' receives CaseTypeID as it stands, 0 included; Judge below uses TryCast instead.
                Return CType(GlobalClass, cGlobal).CaseTypes.GetByID(CaseTypeID)
            End Get
        End Property

        Private _CaseUCRs As cCaseUCRs

        <ForeignKeyTable("tblCaseUCR")>
        Public ReadOnly Property CaseUCRs As cCaseUCRs
            Get
                Return ChildList(_CaseUCRs, Me)
            End Get
        End Property

        Private _Citations As cCitations

        <ForeignKeyTable("tblCitation")>
        Public ReadOnly Property Citations As cCitations
            Get
                Return ChildList(_Citations, Me)
            End Get
        End Property

        ''' <summary>The cCourtType of CourtTypeID, from the global list.</summary>
        Public ReadOnly Property CourtType As cCourtType
            Get
                ' The same global-list lookup as CaseType, keyed by CourtTypeID and with the same
                ' CType cast.
                Return CType(GlobalClass, cGlobal).CourtTypes.GetByID(CourtTypeID)
            End Get
        End Property

        ''' <summary>The cPartyJudge of JudgeID, from the global list.</summary>
        Public ReadOnly Property Judge As cPartyJudge
            Get
                ' TryCast gives Nothing when GlobalClass is not a cGlobal, so Judge returns
                ' Nothing in that case instead of throwing.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' When the globals exist, the result is whatever PartyJudges.GetByID returns for
                ' JudgeID.
                Return If(lGlobals Is Nothing, Nothing, lGlobals.PartyJudges.GetByID(JudgeID))
            End Get
        End Property

        ''' <summary>
        ''' Backing field for the tblPaymentPlanCase link rows of this case. PaymentPlans below
        ''' reads the same table to find plans tied to this case through a link row.
        ''' </summary>
        Private _PaymentPlanCases As cPaymentPlanCases

        <ForeignKeyTable("tblPaymentPlanCase")>
        Public ReadOnly Property PaymentPlanCases As cPaymentPlanCases
            Get
                Return ChildList(_PaymentPlanCases, Me)
            End Get
        End Property

        ''' <summary>
        ''' Backing field for PaymentPlans. Unlike the other collections here, the getter's own
        ''' query may fill it before ChildList receives it.
        ''' </summary>
        Private _PaymentPlans As cPaymentPlans

        <ForeignKeyTable("tblPaymentPlan")>
        Public ReadOnly Property PaymentPlans As cPaymentPlans
            Get
                ' A plan made on the payment plan screen holds its cases in tblPaymentPlanCase.
                If _PaymentPlans Is Nothing AndAlso Not IsNew Then
                    ' A case still marked IsNew skips the query. Once the field is set, later
                    ' reads reuse it without querying again.
                    _PaymentPlans = New cPaymentPlans(Me)
                    ' Matches plans whose own CaseID is this case, or that a tblPaymentPlanCase
                    ' row links to it. With CaseID 42, plan 7 stored with CaseID 42 and plan 9
                    ' linked by a row (9, 42) both load. A plan that meets both conditions comes
                    ' back once, because the single SELECT returns each tblPaymentPlan row at most
                    ' once. The one @CaseID parameter serves both uses.
                    _PaymentPlans.LoadBySQL("SELECT * FROM tblPaymentPlan WHERE CaseID = @CaseID OR PaymentPlanID IN (SELECT PaymentPlanID FROM tblPaymentPlanCase WHERE CaseID = @CaseID)", _DB.Param("@CaseID", CaseID))
                End If
                ' For a new case the field is still Nothing here, so ChildList receives it the
                ' same way as for the other collections.
                Return ChildList(_PaymentPlans, Me)
            End Get
        End Property

        Private _QuerySaveHeaders As cQuerySaveHeaders

        <ForeignKeyTable("tblQuerySaveHeader")>
        Public ReadOnly Property QuerySaveHeaders As cQuerySaveHeaders
            Get
                Return ChildList(_QuerySaveHeaders, Me)
            End Get
        End Property

        Private _RelatedCaseBonds As cRelatedCaseBonds

        <ForeignKeyTable("tblRelatedCaseBond")>
        Public ReadOnly Property RelatedCaseBonds As cRelatedCaseBonds
            Get
                Return ChildList(_RelatedCaseBonds, Me)
            End Get
        End Property

        Private _StorageItems As cStorageItems

        <ForeignKeyTable("tblStorageItem")>
        Public ReadOnly Property StorageItems As cStorageItems
            Get
                Return ChildList(_StorageItems, Me)
            End Get
        End Property

        Private _SupremeCourtReports As cSupremeCourtReports

        <ForeignKeyTable("tblSupremeCourtReport")>
        Public ReadOnly Property SupremeCourtReports As cSupremeCourtReports
            Get
                Return ChildList(_SupremeCourtReports, Me)
            End Get
        End Property

        ''' <summary>The cCases that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCases As cCases
            Get
                ' TryCast gives Nothing rather than an exception when the holding collection is of
                ' another type.
                Return TryCast(ParentCollection, cCases)
            End Get
        End Property

    End Class

End Namespace
