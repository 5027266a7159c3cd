' Members the screens use: fee kinds, note kinds and who may change a note, a field
' default's data type, a case party's address, a redemption's finalization, the charge grid's
' running number, and whether parties carry family IDs.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseFee
        ''' <summary>What a fee is for (tblFee.FeeType).</summary>
        Public Enum FeeTypes
            CaseFee = 0
            Fine = 1
            Restitution = 2
            Bond = 3
            Arrest = 4
            Drawdown = 5
            PaymentAgreement = 6
            PaymentPlan = 7
            Voucher = 8
            CaseInfraction = 9
            ChargeInfraction = 10
            ChargeSetFine = 11
            Fine_Variable_Count = 12
            Flat_Amount = 13
            Percent = 14
            TrafficSchool = 15
        End Enum
    End Class

    Partial Public Class cFee
        ''' <summary>How a fee's amount is figured; Restitution has the value of FeeTypes.Restitution.</summary>
        Public Enum eFeeTypes
            Monetary = 0
            Count = 16
            Rate = 17
            Restitution = FeeTypes.Restitution
            Other = 18
        End Enum
    End Class

    Partial Public Class cBaseCaseNote
        ''' <summary>Who may read a note.</summary>
        Public Enum NoteTypeEnum
            NotePublic = 0
            NotePrivate = 1
            NoteJudge = 2
            NoteCourt = 3
            NoteWebPersonalOnly = 4
            NoteProsecutor = 5
        End Enum
    End Class

    Partial Public Class cCaseNote
        ''' <summary>A new note, or one the logged-in user wrote, may be changed.</summary>
        Public ReadOnly Property LoggedInUserCanUpdate As Boolean
            Get
                Dim lUser As FENRIZALib.FENRIZAUser = If(CourtDataLayer.DLShared Is Nothing, Nothing, CourtDataLayer.DLShared.CurrentUser)
                Return IsNew OrElse (lUser IsNot Nothing AndAlso CreateByUserID = lUser.PartyID)
            End Get
        End Property
    End Class

    Partial Public Class cFieldDefault
        ''' <summary>The .NET type of the field's FieldType (Date, Integer, Decimal/Money, Boolean; else String).</summary>
        Public Function GetFieldTypeDataType() As Type
            Select Case If(FieldType, "").Trim.ToLowerInvariant
                Case "date", "datetime", "time", "smalldatetime" : Return GetType(Date)
                Case "integer", "int", "number", "long", "smallint" : Return GetType(Integer)
                Case "decimal", "money", "currency", "double", "float", "amount" : Return GetType(Decimal)
                Case "boolean", "bit", "bool", "checkbox", "yesno" : Return GetType(Boolean)
                Case Else : Return GetType(String)
            End Select
        End Function
    End Class

    Partial Public Class cCaseParty
        ''' <summary>The address the case uses for the party (its first case party address), if any.</summary>
        Public ReadOnly Property CasePartyAddress As cCasePartyAddress
            Get
                Return CasePartyAddresses.Cast(Of cCasePartyAddress).FirstOrDefault(Function(a) Not a.IsDeleted)
            End Get
        End Property
    End Class

    Partial Public Class cCasePartyAddress
        Public ReadOnly Property Address1 As String
            Get
                Return If(PartyAddress Is Nothing, "", PartyAddress.Address1)
            End Get
        End Property

        Public ReadOnly Property Address2 As String
            Get
                Return If(PartyAddress Is Nothing, "", PartyAddress.Address2)
            End Get
        End Property

        ''' <summary>"City, ST 12345" of the address.</summary>
        Public ReadOnly Property CityStateZip As String
            Get
                If PartyAddress Is Nothing Then Return ""
                Return (If(PartyAddress.City, "") & If(String.IsNullOrEmpty(PartyAddress.City) OrElse String.IsNullOrEmpty(PartyAddress.State), " ", ", ") & If(PartyAddress.State, "") & " " & If(PartyAddress.Zip, "")).Trim
            End Get
        End Property
    End Class

    Partial Public Class cCaseRedemption
        ''' <summary>A redemption is finalized once it has a finalize date.</summary>
        Public ReadOnly Property IsFinalized As Boolean
            Get
                Return FinalizeDate > Date.MinValue
            End Get
        End Property
    End Class

    Partial Public Class cCaseCharge
        ''' <summary>The charge's row number in the charge grid while it is shown (not stored).</summary>
        Public Property TempChargeCount As Integer
    End Class

    Partial Public Class cParty
        ''' <summary>Parties carry a family ID when the setting FamilyIDActive is True.</summary>
        Public Shared ReadOnly Property FamilyIDActive As Boolean
            Get
                Dim lGlobals As cGlobal = CourtDataLayer.GlobalsShared
                If lGlobals Is Nothing Then Return False
                Return CBoolFromObj(lGlobals.Settings.GetSettingValue("FamilyIDActive"))
            End Get
        End Property
    End Class

    Partial Public Class cCaseParty
        Private _CasePartyRelationshipsByCasePartyID As cCasePartyRelationships
        ''' <summary>The party's relationships on the case (tblCasePartyRelationship by CasePartyID).</summary>
        Public ReadOnly Property CasePartyRelationshipsByCasePartyID As cCasePartyRelationships
            Get
                Return ChildList(_CasePartyRelationshipsByCasePartyID, Me)
            End Get
        End Property
    End Class

    Partial Public Class cDocument
        Private _DocumentEndorsements As cEndorsements
        ''' <summary>The endorsements stamped on the document (tblDocumentEndorsement by DocumentID).</summary>
        Public ReadOnly Property DocumentEndorsements As cEndorsements
            Get
                Return ChildList(_DocumentEndorsements, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseCharge
        Private _CaseChargeSentences As cCaseChargeSentences
        Public ReadOnly Property CaseChargeSentences As cCaseChargeSentences
            Get
                Return ChildList(_CaseChargeSentences, Me)
            End Get
        End Property

        ''' <summary>The charge's latest sentence (by imposed date, then entry); Nothing before sentencing.</summary>
        Public ReadOnly Property CurrentSentencing As cCaseChargeSentence
            Get
                Return CaseChargeSentences.Cast(Of cCaseChargeSentence).Where(Function(s) Not s.IsDeleted).OrderByDescending(Function(s) s.SentenceImposedDate).ThenByDescending(Function(s) s.ID).FirstOrDefault
            End Get
        End Property
    End Class

    Partial Public Class cQuerySaveHeaders
        ''' <summary>Loads the saved answers of a query for one row of a table.</summary>
        Public Sub LoadBySourceTableNameSourceTableIDQueryID(ByVal pSourceTableName As String, ByVal pSourceTableID As Integer, ByVal pQueryID As Integer)
            Dim lDB As FENRIZADataBase = DB(_DB)
            LoadBySQL("SELECT * FROM tblQuerySaveHeader WHERE SourceTableName = @SourceTableName AND SourceTableID = @SourceTableID AND QueryID = @QueryID ORDER BY QuerySaveHeaderID", lDB.Param("@SourceTableName", If(pSourceTableName, "")), lDB.Param("@SourceTableID", pSourceTableID), lDB.Param("@QueryID", pQueryID))
        End Sub
    End Class

    Partial Public Class cQuerySaves
        ''' <summary>Complete when every answer that expects a signature is signed.</summary>
        Public ReadOnly Property IsComplete As Boolean
            Get
                Return Me.Where(Function(q) Not q.IsDeleted AndAlso q.ExpectedSignature IsNot Nothing AndAlso q.ExpectedSignature.Length > 0).All(Function(q) q.SignedDate > Date.MinValue OrElse (q.Signature IsNot Nothing AndAlso q.Signature.Length > 0))
            End Get
        End Property
    End Class

    Partial Public Class cGlobal
        Public ReadOnly Property IcpPresentations As cIcpPresentations
            Get
                Return GetGlobalCollection(Of cIcpPresentations)()
            End Get
        End Property
    End Class

    Partial Public Class cCase
        ''' <summary>The in-court presentation of the case's court type (its e-mail defaults); Nothing when it has none.</summary>
        Public Function GetICPPresentation() As cIcpPresentation
            Dim lGlobals As cGlobal = If(GlobalClass, CourtDataLayer.GlobalsShared)
            If lGlobals Is Nothing OrElse CourtTypeID <= 0 Then Return Nothing
            Return lGlobals.IcpPresentations.Cast(Of cIcpPresentation).FirstOrDefault(Function(p) p.CourtTypeID = CourtTypeID)
        End Function
    End Class

    Partial Public Class cCaseParty
        ''' <summary>
        ''' The right a user needs to see the party: to view sealed, expunged or confidential
        ''' parties by its security, else the right to the case's court type ("" when unknown).
        ''' </summary>
        Public ReadOnly Property PartySecurityRight As String
            Get
                Select Case PartySecurity
                    Case Global.CourtConstants.CaseSecurity.Sealed : Return "AllowViewSealedParty"
                    Case Global.CourtConstants.CaseSecurity.Expunged : Return "AllowViewExpungedParty"
                    Case Global.CourtConstants.CaseSecurity.Confidential : Return "AllowViewConfidentialParty"
                End Select
                Dim lCase As cCase = ParentCase
                If lCase Is Nothing OrElse lCase.CourtType Is Nothing Then Return ""
                Return lCase.CourtType.GetRightName
            End Get
        End Property

        ''' <summary>The description of the party's case party type (its code when the type is unknown).</summary>
        Public ReadOnly Property CasePartyTypeDescription As String
            Get
                Dim lType As cCasePartyType = CasePartyTypeClass
                Return If(lType Is Nothing OrElse String.IsNullOrEmpty(lType.Description), If(CasePartyType, ""), lType.Description)
            End Get
        End Property

        ''' <summary>The party's case address for a label, or "Confidential" when the party is not public.</summary>
        Public ReadOnly Property SecurityConciousCasePartyAddressLabel As String
            Get
                If PartySecurity <> Global.CourtConstants.CaseSecurity.Normal Then Return "Confidential"
                Dim lAddress As cCasePartyAddress = CasePartyAddress
                If lAddress Is Nothing Then Return ""
                Return String.Join(vbCrLf, {lAddress.Address1, lAddress.Address2, lAddress.CityStateZip}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            End Get
        End Property
    End Class

    Partial Public Class cPartyAddress
        ''' <summary>Whether a case party other than pCasePartyID uses the address.</summary>
        Public Function PartyAddressUsedByOtherCases(ByVal pCasePartyID As Integer) As Boolean
            If IsNew Then Return False
            Return CIntFromObj(Scalar(DB(_DB), "SELECT COUNT(*) FROM tblCasePartyAddress WHERE PartyAddressID = @PartyAddressID AND CasePartyID <> @CasePartyID", "@PartyAddressID", ID, "@CasePartyID", pCasePartyID)) > 0
        End Function
    End Class

    Partial Public Class cPartyName
        ''' <summary>A name's kind: the code of lookup group PartyNameType in tblPartyName.PartyNameType; 0 is the preferred name.</summary>
        Public Enum NameTypeEnum
            Individual = 0
            Business = 1
            NonStandardInput = 2
        End Enum
    End Class

    Partial Public Class cPartyNames
        ''' <summary>The party's name of a kind (the newest when there are several); Nothing when it has none.</summary>
        Public Function GetByPartyNameType(ByVal pPartyNameType As Integer) As cPartyName
            Return Me.Where(Function(n) n.PartyNameType = pPartyNameType AndAlso Not n.IsDeleted).OrderByDescending(Function(n) n.PartyNameID).FirstOrDefault
        End Function
    End Class

    Partial Public Class cQueryField
        ''' <summary>How a field of a multi-print query takes its values: one run for all, or one each.</summary>
        Public Enum eMultiPrintBehavior
            All = 0
            [Each] = 1
        End Enum
    End Class

    Partial Public Class cQueryAction
        ''' <summary>The list action the query offers (tblAction by ActionName as its key); Nothing when unknown.</summary>
        Public ReadOnly Property Action As cAction
            Get
                If String.IsNullOrEmpty(ActionName) Then Return Nothing
                Dim lTable As DataTable = Table(DB(_DB), "SELECT ActionID FROM tblAction WHERE ActionKey = @ActionKey", "@ActionKey", ActionName)
                If lTable.Rows.Count = 0 Then Return Nothing
                Dim lAction As New cAction(DB(_DB))
                Return If(lAction.Load(CIntFromObj(lTable.Rows(0)(0))), lAction, Nothing)
            End Get
        End Property
    End Class

    Partial Public Class cSettings
        ''' <summary>What a pending transaction needs paid before it may be posted (setting PendingTransactionPaymentRequirement).</summary>
        Public Enum enumPendingTransactionPaymentRequirement
            _1_NoPayments = 1
            _2_AtLeastAmountDue = 2
            _3_AnyPayment = 3
            _4_MustEqualAmountDue = 4
        End Enum
    End Class

    Partial Public Class cPaymentPlanCaseFee
        ''' <summary>
        ''' The plan takes its Percentage of the case fee's outstanding amount: TotalAmount becomes
        ''' that share (to the cent) and AmountOutstanding what of it is not paid yet.
        ''' </summary>
        Public Sub UpdateAmountFromPercentage()
            If CaseFeeID <= 0 Then Exit Sub
            Dim lFee As New cCaseFee(DB(_DB))
            If lFee.Load(CaseFeeID) = 0 Then Exit Sub
            TotalAmount = Math.Round(lFee.AmountOutstanding * Percentage / 100D, 2, MidpointRounding.AwayFromZero)
            AmountOutstanding = Math.Max(0D, TotalAmount - AmountPaid)
        End Sub
    End Class

End Namespace
