' What the civil and traffic citation entry (013) calls of the business objects: a citation's
' checks and links, the case built from it with its parties and charges, and the lookups of its
' fields.
Imports System.ComponentModel

Namespace FENRIZA.Court.Business

    Partial Public Class cCitation

        ''' <summary>Set when the citation is saved with its case, so that it is checked for the state's traffic system.</summary>
        Public Property ValidateCitationForTCATS As Boolean

        Public ReadOnly Property NewRecord As Boolean
            Get
                Return IsNew
            End Get
        End Property

        Private _CourtType As cCourtType

        ''' <summary>
        ''' The court type the entry gave the citation; else the case's, and before there is a case
        ''' the default court type of the citation's statute.
        ''' </summary>
        Public Property CourtType As cCourtType
            Set(ByVal value As cCourtType)
                _CourtType = value
            End Set
            Get
                If _CourtType IsNot Nothing Then Return _CourtType
                If CaseID > 0 AndAlso ParentCase IsNot Nothing Then Return ParentCase.CourtType
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lStatute As cStatute = If(lGlobals Is Nothing, Nothing, lGlobals.Statutes.GetByID(If(InitialStatuteID > 0, InitialStatuteID, StatuteID)))
                Return If(lStatute Is Nothing, Nothing, lGlobals.CourtTypes.GetByID(lStatute.DefaultCourtTypeID))
            End Get
        End Property

        ''' <summary>The docket that the citation's images were filed under in its case; Nothing before there is one.</summary>
        Public Function CitationAutoDocket() As cCaseDocket
            If CaseDocketID <= 0 Then Return Nothing
            Dim lDocket As New cCaseDocket(_DB, TryCast(GlobalClass, cGlobal))
            Return If(lDocket.Load(CaseDocketID), lDocket, Nothing)
        End Function

        ''' <summary>The first page of the citation's scan.</summary>
        Public ReadOnly Property Document As cDocument
            Get
                Return Documents.FirstOrDefault
            End Get
        End Property

    End Class

    Partial Public Class cCitations

        ''' <summary>The citations' numbers.</summary>
        Public Shared Widening Operator CType(ByVal pCitations As cCitations) As List(Of String)
            Return pCitations.Select(Function(c) c.CitationNumber).ToList
        End Operator

        Public Sub AddItem(ByVal pCitation As cCitation)
            Add(pCitation)
        End Sub

        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property

    End Class

    Partial Public Class cBatch

        ''' <summary>Who made the batch.</summary>
        <DBColumn("int")>
        Public Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>The count of the batch's citations, kept by the batch search; -1 until it is counted.</summary>
        Public Property CitationsCount As Integer = -1

        ''' <summary>The count of citations not complete, kept by the batch search; -1 until it is counted.</summary>
        Public Property CitationsCountNotComplete As Integer = -1
    End Class

    Partial Public Class cCaseCharges

        ''' <summary>A new charge, added to the collection and numbered last (ChargeCount).</summary>
        Public Overrides Function CreateNew() As cCaseCharge
            Dim lCharge As cCaseCharge = MyBase.CreateNew()
            lCharge.ChargeCount = Count
            Return lCharge
        End Function

        Public Function AddCharge(ByVal pCharge As cCaseCharge) As cCaseCharge
            If pCharge Is Nothing Then
                pCharge = CreateNew()
                pCharge.InitialSequenceNumber = Count
                Return pCharge
            End If
            Add(pCharge)
            Return pCharge
        End Function

        ''' <summary>How many of the charges are of that statute.</summary>
        Public Function ContainsCharge(ByVal pStatuteID As Integer) As Integer
            Return Me.Count(Function(c) c.InitialStatuteID = pStatuteID)
        End Function

    End Class

    Partial Public Class cCaseParties

        ''' <summary>A new case party of that type, in the collection.</summary>
        Public Overloads Function CreateNew(ByVal pCasePartyType As String) As cCaseParty
            Dim lParty As cCaseParty = CreateNew()
            lParty.CasePartyType = pCasePartyType
            Return lParty
        End Function

        Public Function ContainsPartyIDCasePartyType(ByVal pPartyID As Integer, ByVal pCasePartyType As String) As Boolean
            Return Me.Any(Function(p) p.PartyID = pPartyID AndAlso String.Equals(p.CasePartyType, pCasePartyType, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    Partial Public Class cCaseParty

        Public ReadOnly Property PrimaryPartyName As cPartyName
            Get
                Return If(Party Is Nothing, Nothing, Party.PrimaryPartyName)
            End Get
        End Property

        Public ReadOnly Property CurrentAddress As cPartyAddress
            Get
                Return If(Party Is Nothing, Nothing, Party.CurrentAddress)
            End Get
        End Property

    End Class

    Partial Public Class cParty
        ''' <summary>The newest phone number; Nothing when the party has none.</summary>
        Public ReadOnly Property PrimaryPhone As cPartyPhone
            Get
                Return PartyPhones.OrderByDescending(Function(p) p.PartyPhoneID).FirstOrDefault
            End Get
        End Property
    End Class

    Partial Public Class cBaseCaseCharge

        Public Event InitialStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs)

        Protected Overrides Sub OnValueChanged(ByVal pPropertyName As String, ByVal pFieldName As String)
            MyBase.OnValueChanged(pPropertyName, pFieldName)
            If String.Equals(pFieldName, "InitialStatuteID", StringComparison.OrdinalIgnoreCase) Then RaiseEvent InitialStatuteIDChanged(Me, EventArgs.Empty)
        End Sub

    End Class

    Partial Public Class cCaseCharge

        ''' <summary>Set while a screen shows the charge without letting it be changed.</summary>
        Public Property BaseObjectReadOnly As Boolean

        ''' <summary>
        ''' Gives the case the fees that the charge's statute brings and it does not hold yet for
        ''' this charge (the other settings are the citation entry's and change nothing here).
        ''' </summary>
        Public Sub UpdateCaseFees(ByVal pShowMessages As Boolean, ByVal pReason As String)
            If ParentCase Is Nothing OrElse CurrentPhaseStatute Is Nothing Then Exit Sub
            For Each lStatuteFee As cStatuteFee In CurrentPhaseStatute.StatuteFees
                If Not ParentCase.CaseFees.Any(Function(f) f.FeeID = lStatuteFee.FeeID AndAlso f.CaseChargeID = CaseChargeID) Then ParentCase.CaseFees.AddCaseFee(lStatuteFee.FeeID, Me)
            Next
        End Sub

        ''' <summary>A new citation of the charge's case and statute.</summary>
        Public Function CreateCitationForCharge() As cCitation
            Dim lCitation As New cCitation(_DB, TryCast(GlobalClass, cGlobal))
            lCitation.CaseID = CaseID
            lCitation.InitialStatuteID = InitialStatuteID
            lCitation.StatuteID = CurrentPhaseStatuteID
            Return lCitation
        End Function

    End Class

    Partial Public Class cEventTypes
        ''' <summary>The global event types of those IDs.</summary>
        Public Shared Widening Operator CType(ByVal pEventTypeIDs As List(Of Integer)) As cEventTypes
            Dim lTypes As New cEventTypes()
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals IsNot Nothing Then lTypes.Items.AddRange(lGlobals.EventTypes.Where(Function(t) pEventTypeIDs.Contains(t.EventTypeID)))
            Return lTypes
        End Operator
    End Class

    Partial Public Class cTemplateHighlight
        ''' <summary>A new highlight of the template, with a place for each of its objects.</summary>
        Public Sub Initialize(ByVal pTemplate As cTemplate)
            TemplateID = pTemplate.TemplateID
            HighlightDescription = "New Template"
            For Each lObject As cTemplateObject In pTemplate.TemplateObjects
                TemplateHighlightTemplateObjects.CreateNew().TemplateObjectID = lObject.TemplateObjectID
            Next
        End Sub
    End Class

    Partial Public Class cDocuments

        ''' <summary>The pages of one document (its sequence).</summary>
        Public Overloads Function Count(ByVal pDocumentSequence As Integer) As Integer
            Return Items.Where(Function(d) d.DocumentSequence = pDocumentSequence).Count
        End Function

        ''' <summary>The scanned pages filed under the citation.</summary>
        Public Shared Function LoadDocumentsForCitation(ByVal pCitationID As Integer) As cDocuments
            Dim lDocuments As New cDocuments()
            lDocuments._DB = DB()
            lDocuments.LoadBySourceTableIDSourceTableName(pCitationID, "tblCitation")
            Return lDocuments
        End Function

        ''' <summary>Takes the page out of its document; the pages after it move up one.</summary>
        Public Sub DeletePage(ByVal pDocumentSequence As Integer, ByVal pPageSequence As Integer)
            Dim lPage As cDocument = GetByDocumentSequencePageSequence(pDocumentSequence, pPageSequence)
            If lPage Is Nothing Then Exit Sub
            Remove(lPage)
            For Each lDocument As cDocument In Items.Where(Function(d) d.DocumentSequence = pDocumentSequence AndAlso d.PageSequence > pPageSequence)
                lDocument.PageSequence -= 1
            Next
        End Sub

    End Class

    Partial Public Class cStatute
        Public ReadOnly Property UserDefinedCodeAndDescription As String
            Get
                Return (UserDefinedCode.Trim & " - " & StatuteShortDescription.Trim).Trim(" "c, "-"c)
            End Get
        End Property
    End Class

    Partial Public Class cCase

        ''' <summary>The arresting agency's case number, kept on the case's charges.</summary>
        Public Property ArrestingCaseNumber As String
            Get
                Dim lCharge As cCaseCharge = CaseCharges.FirstOrDefault(Function(c) Not String.IsNullOrEmpty(c.ArrestingCaseNumber))
                Return If(lCharge Is Nothing, "", lCharge.ArrestingCaseNumber)
            End Get
            Set(ByVal value As String)
                For Each lCharge As cCaseCharge In CaseCharges
                    If String.IsNullOrEmpty(lCharge.ArrestingCaseNumber) Then lCharge.ArrestingCaseNumber = value
                Next
            End Set
        End Property

        ''' <summary>A new case opened on that date (the other settings are the citation entry's and change nothing here).</summary>
        Public Sub CreateNewCase(ByVal pOpenDate As Date, ByVal pShowMessages As Boolean, ByVal pCaseNumberID As Integer, ByVal pManualNumber As Boolean, ByVal pSaveNow As Boolean)
            If pOpenDate > Date.MinValue Then CaseOpenDate = pOpenDate
            CreateNewCase()
        End Sub

        ''' <summary>Saves the scanned pages of the docket (all dockets for 0) that are new or changed.</summary>
        Public Sub ResaveDocketImagesIfNecessary(ByVal pCaseDocketID As Integer)
            For Each lDocket As cCaseDocket In CaseDockets.Where(Function(d) pCaseDocketID = 0 OrElse d.CaseDocketID = pCaseDocketID).ToList
                If lDocket.DocumentCount > 0 Then lDocket.Documents.Save()
            Next
        End Sub

        ''' <summary>Gives a case without a judge the first judge who sits for its court type.</summary>
        Public Sub AssignJudge()
            If JudgeID <> 0 OrElse CourtType Is Nothing Then Exit Sub
            Dim lJudge As cPartyJudge = CourtType.Judges.FirstOrDefault
            If lJudge IsNot Nothing Then JudgeID = lJudge.PartyID
        End Sub

    End Class

    Partial Public Class cCourtType

        ''' <summary>The jurisdiction a citation takes: the one it has, else the court type's default.</summary>
        Public Shared Function DetermineJurisdiction(ByVal pAgencyID As Integer, ByVal pJurisdictionID As Integer, ByVal pCourtType As cCourtType, ByVal pGlobals As Object) As Integer
            If pJurisdictionID > 0 OrElse pCourtType Is Nothing Then Return pJurisdictionID
            Return pCourtType.DefaultJurisdictionID
        End Function

    End Class

    Partial Public Class cCourtTypes

        Public Function GetByCCISExportType(ByVal pExportType As String) As cCourtType
            Return Me.FirstOrDefault(Function(c) String.Equals(c.CCISExportType, pExportType, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetByUCNCourtType(ByVal pUCNCourtType As String) As cCourtType
            Return Me.FirstOrDefault(Function(c) String.Equals(c.UCNCourtType, pUCNCourtType, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    Partial Public Class cSettings
        Public ReadOnly Property ShowDLFieldsAtTopofCitationEntry As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowDLFieldsAtTopofCitationEntry"))
            End Get
        End Property
    End Class

    Partial Public Class cZipCodes
        ''' <summary>Whether the zip code is stored with that city and state.</summary>
        Public Function Exists(ByVal pZipCode As String, ByVal pCity As String, ByVal pState As String) As Boolean
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblZipCode WHERE ZipCode = @ZipCode AND City = @City AND State = @State", "@ZipCode", If(pZipCode, "").Trim, "@City", If(pCity, "").Trim, "@State", If(pState, "").Trim)) > 0
        End Function
    End Class

    Partial Public Class cPartyNames
        ''' <summary>The name shown as "LAST, FIRST MIDDLE SUFFIX", as the party grid shows it.</summary>
        Public Function GetByDisplayName(ByVal pDisplayName As String) As cPartyName
            Return Me.FirstOrDefault(Function(n) String.Format("{0}, {1} {2} {3}", n.LastOrBusinessName, n.FirstName, n.MiddleName, n.SuffixName).ToUpper.Trim = If(pDisplayName, "").ToUpper.Trim)
        End Function
    End Class

    Partial Public Class cPartyAddresses
        ''' <summary>The address shown as "Address1, Address2, City, State  Zip", as the party grid shows it.</summary>
        Public Function GetByDisplayAddress(ByVal pDisplayAddress As String) As cPartyAddress
            Return Me.FirstOrDefault(Function(a) a.DisplayAddress = pDisplayAddress)
        End Function
    End Class

    Partial Public Class cPartyAddress

        Public ReadOnly Property DisplayAddress As String
            Get
                Dim lText As String = Address1.Trim
                For Each lPart As String In {Address2, City, State}
                    If lPart.Trim.Length <> 0 Then lText &= ", " & lPart.Trim
                Next
                If Zip.Trim.Length <> 0 Then lText &= "  " & Zip.Trim
                Return lText
            End Get
        End Property

        Public Function GetCSVListofDBFields() As String
            Return New cPartyAddresses().GetCSVListofDBFields()
        End Function

    End Class

    Partial Public Class cFieldDefaults

        Public Shared Widening Operator CType(ByVal pList As List(Of cFieldDefault)) As cFieldDefaults
            Dim lDefaults As New cFieldDefaults()
            For Each lDefault As cFieldDefault In pList
                lDefaults.Items.Add(lDefault)
            Next
            Return lDefaults
        End Operator

        Public Function GetByFieldNameFieldTableName(ByVal pFieldName As String, ByVal pFieldTableName As String) As cFieldDefault
            Return Me.FirstOrDefault(Function(f) String.Equals(f.FieldName, pFieldName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(f.FieldTableName, pFieldTableName, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    Partial Public Class cPartyJudge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, ByVal pGlobals As cGlobal)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyJudges

        Public Shared Widening Operator CType(ByVal pList As List(Of cPartyJudge)) As cPartyJudges
            Dim lJudges As New cPartyJudges()
            lJudges.Items.AddRange(pList)
            Return lJudges
        End Operator

        Public Sub Insert(ByVal pIndex As Integer, ByVal pJudge As cPartyJudge)
            Items.Insert(pIndex, pJudge)
        End Sub

    End Class

    Partial Public Class cTemplateHighlightTemplateObjects

        ''' <summary>The highlight's object for the template object of that table and field.</summary>
        Public Function GetByTableNameFieldName(ByVal pFieldTableName As String, ByVal pFieldName As String) As cTemplateHighlightTemplateObject
            Return GetByTableDotFieldName(pFieldTableName & "." & pFieldName)
        End Function

        ''' <summary>The same, the table and field written "tblCitation.FieldName".</summary>
        Public Function GetByTableNameFieldName(ByVal pTableDotFieldName As String) As cTemplateHighlightTemplateObject
            Return GetByTableDotFieldName(pTableDotFieldName)
        End Function

        Private Function GetByTableDotFieldName(ByVal pName As String) As cTemplateHighlightTemplateObject
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return Nothing
            Return Me.FirstOrDefault(Function(h)
                                         Dim lObject As cTemplateObject = lGlobals.TemplateObjects.GetByID(h.TemplateObjectID)
                                         Return lObject IsNot Nothing AndAlso String.Equals(lObject.FieldTableName & "." & lObject.FieldName, pName, StringComparison.OrdinalIgnoreCase)
                                     End Function)
        End Function

    End Class

    Partial Public Class cTemplateObjects
        ''' <summary>The object of "tblCitation.FieldName".</summary>
        Public Function GetByTableNameFieldName(ByVal pTableDotFieldName As String) As cTemplateObject
            Return Me.FirstOrDefault(Function(o) String.Equals(o.FieldTableName & "." & o.FieldName, pTableDotFieldName, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cGlobal

        ''' <summary>Every template's objects.</summary>
        Public ReadOnly Property TemplateObjects As cTemplateObjects
            Get
                Return GetGlobalCollection(Of cTemplateObjects)()
            End Get
        End Property

        Public Delegate Sub ShowReportDelegate(ByVal pQueryID As Integer, ByVal pBaseItems() As FENRIZABaseClassItem, ByVal pBaseItemFieldNames() As String, ByVal pBaseItemDispose() As Boolean, ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal pDestObject As FENRIZABaseClassItem)
        Public Delegate Function ShowSearchPartyDelegate(ByRef pPartyID As Integer) As Boolean
        Private _ShowReport As ShowReportDelegate
        Private _ShowSearchParty As ShowSearchPartyDelegate

        Public Sub SetShowReportDelegate(ByVal pDelegate As ShowReportDelegate)
            _ShowReport = pDelegate
        End Sub

        Public Sub SetShowSerachPartyDelegate(ByVal pDelegate As ShowSearchPartyDelegate)
            _ShowSearchParty = pDelegate
        End Sub

        ''' <summary>Runs the query's report through the program's report screen.</summary>
        Public Sub ShowReport(ByVal pQueryID As Integer, ByVal pBaseItems() As FENRIZABaseClassItem, ByVal pBaseItemFieldNames() As String, ByVal pBaseItemDispose() As Boolean, ByVal pCase As cCase, Optional ByVal pEvent As cEvent = Nothing, Optional ByVal pDestObject As FENRIZABaseClassItem = Nothing)
            If _ShowReport IsNot Nothing Then _ShowReport(pQueryID, pBaseItems, pBaseItemFieldNames, pBaseItemDispose, pCase, pEvent, pDestObject)
        End Sub

        ''' <summary>The program's party search; True with the party chosen.</summary>
        Public Function ShowSearchParty(ByRef pPartyID As Integer) As Boolean
            Return _ShowSearchParty IsNot Nothing AndAlso _ShowSearchParty(pPartyID)
        End Function

    End Class

End Namespace
