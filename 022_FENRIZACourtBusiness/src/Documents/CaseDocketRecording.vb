' What the main program's (010) docket grid and case screens call of a docket entry: sending its
' document to e-recording (a row of tbleRecord that the recording interface takes up, or the
' county's configured stored procedures), view-on-request, redaction, the judge's action,
' hidden and original images, pasting pages from another docket, and adding a docket group.
Namespace FENRIZA.Court.Business

    ''' <summary>Which case parties a recording names.</summary>
    Public Enum eNameType
        Defendants = 0
        Petitioners = 1
    End Enum

    ''' <summary>The columns of tbleRecord: a docket's document sent to the recorder, and what came back.</summary>
    <FENRIZATableInfo("tbleRecord")>
    Public Class cBaseeRecord
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            MyBase.New(pDataBase)
        End Sub

        <DBColumn("int")>
        Public Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocumentType As String
            Get
                Return CStrFromObj(GetValue("DocumentType"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentType", value)
            End Set
        End Property

        ''' <summary>The names the recording is under, one a line: "G:" grantors (plaintiffs), "E:" grantees (defendants).</summary>
        <DBColumn("nvarchar")>
        Public Property Names As String
            Get
                Return CStrFromObj(GetValue("Names"))
            End Get
            Set(ByVal value As String)
                SetValue("Names", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property DateSubmitted As Date
            Get
                Return CDateFromObj(GetValue("DateSubmitted"))
            End Get
            Set(ByVal value As Date)
                SetValue("DateSubmitted", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property RecordDate As Date
            Get
                Return CDateFromObj(GetValue("RecordDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("RecordDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>When the recorded document was asked back from the recorder.</summary>
        <DBColumn("datetime")>
        Public Property DocumentRequestDate As Date
            Get
                Return CDateFromObj(GetValue("DocumentRequestDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("DocumentRequestDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Public Class ceRecord
        Inherits cBaseeRecord

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            MyBase.New(pDataBase)
        End Sub
    End Class

    Partial Public Class cDocketCode
        <DBColumn("bit")>
        Public Property PromptForExpectedPageCount As Boolean
            Get
                Return CBoolFromObj(GetValue("PromptForExpectedPageCount"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PromptForExpectedPageCount", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AutoPrintDocketLabel As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoPrintDocketLabel"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoPrintDocketLabel", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseDockets
        ''' <summary>Adds pTimes times a docket of each code of the group, in the group's order, dated pDate, and stores them.</summary>
        Public Sub AddDocketGroup(ByVal pGroup As cDocketGroup, ByVal pTimes As Integer, ByVal pDate As Date)
            If pGroup Is Nothing Then Exit Sub
            For i As Integer = 1 To Math.Max(pTimes, 1)
                For Each lCode As cDocketGroupDocketCode In pGroup.DocketGroupDocketCodes.OrderBy(Function(c) c.Sequence)
                    AddDocketCodeWithParse(lCode.DocketCodeID, pDate, Nothing)
                Next
            Next
            Save()
        End Sub
    End Class

    Partial Public Class cCaseDocket

        ''' <summary>The judge's action the docket's document was sent for (0: none).</summary>
        <DBColumn("int")>
        Public Property DocumentAction As Short
            Get
                Return CShort(CIntFromObj(GetValue("DocumentAction")))
            End Get
            Set(ByVal value As Short)
                SetValue("DocumentAction", CInt(value))
            End Set
        End Property

        ''' <summary>The e-mail address of whoever asked to view the docket's document (view on request).</summary>
        <DBColumn("nvarchar")>
        Public Property VORRequestedEmail As String
            Get
                Return CStrFromObj(GetValue("VORRequestedEmail"))
            End Get
            Set(ByVal value As String)
                SetValue("VORRequestedEmail", value)
            End Set
        End Property

        Private _SendVORNotification As Action(Of VORNotification)

        ''' <summary>What CompleteViewOnRequest tells the requester through (the main window's mail); Nothing: no notice.</summary>
        Public Sub SetSendVORNotification(ByVal pSend As Action(Of VORNotification))
            _SendVORNotification = pSend
        End Sub

        ''' <summary>Marks the view-on-request done and sends the requester the notice that the document is ready.</summary>
        Public Sub CompleteViewOnRequest()
            If VORStatus = 0 AndAlso String.IsNullOrEmpty(VORRequestedEmail) Then Exit Sub
            VORStatus = eVORStatus.VORSERVED
            ActionCompleteDate = _DB.GetCurrentDateTime
            Save()
            If _SendVORNotification IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(VORRequestedEmail) Then
                _SendVORNotification(New VORNotification With {.RequestedEmail = VORRequestedEmail, .Subject = "Requested document " & If(DocketNumber, "").Trim,
                                     .Body = "The document you asked to view (" & If(DocketText, "").Trim & ", " & DocketDate.ToShortDateString & ") is now available."})
            End If
        End Sub

        Public Sub ClearAllVORRequests()
            VORStatus = Nothing
            VORRequestedEmail = Nothing
            Save()
        End Sub

        ''' <summary>Sends the docket and its pages to redaction (status 1: redaction required) and stores them.</summary>
        Public Sub SendToRedaction()
            RedactStatus = 1
            For Each lPage As cDocument In Documents
                lPage.RedactStatus = 1
                If Not lPage.IsNew Then lPage.Save()
            Next
            Save()
        End Sub

        ''' <summary>Keeps the docket's page count in step as pages are added to or taken from its list.</summary>
        Public Sub AddChildEventHandlers(ByVal pDocuments As cDocuments)
            If pDocuments Is Nothing Then Exit Sub
            RemoveHandler pDocuments.ItemAdded, AddressOf CountPages
            RemoveHandler pDocuments.ItemRemoved, AddressOf CountPages
            AddHandler pDocuments.ItemAdded, AddressOf CountPages
            AddHandler pDocuments.ItemRemoved, AddressOf CountPages
        End Sub

        Private Sub CountPages(ByVal sender As Object, ByVal e As EventArgs)
            DocumentCount = DirectCast(sender, cDocuments).Count
        End Sub

        ''' <summary>"user date" of the assignment of the docket's action.</summary>
        Public ReadOnly Property DocketAssingedInfoStamp As String
            Get
                Return Stamp(AssignedByUserID, If(ActionCompleteDate > Date.MinValue, ActionCompleteDate, ModifyDate), False)
            End Get
        End Property

        ''' <summary>How much of the docket text is the docket code's own text (which the user may not edit); 0 when it has none.</summary>
        Public Function ParseDocketTextLength() As Integer
            Dim lCode As cDocketCode = DocketCodeObject
            If lCode Is Nothing OrElse String.IsNullOrEmpty(lCode.DocketText) Then Return 0
            Dim lFixed As String = lCode.DocketText
            Dim lField As Integer = lFixed.IndexOf("["c)
            If lField >= 0 Then lFixed = lFixed.Substring(0, lField)
            Return If(If(DocketText, "").StartsWith(lFixed, StringComparison.OrdinalIgnoreCase), lFixed.Length, 0)
        End Function

        Public ReadOnly Property CanPromptForExpectedPageCount As Boolean
            Get
                Return DocketCodeObject IsNot Nothing AndAlso DocketCodeObject.PromptForExpectedPageCount
            End Get
        End Property

        Public ReadOnly Property CanAutoPrintDocketLabel As Boolean
            Get
                Return DocketCodeObject IsNot Nothing AndAlso DocketCodeObject.AutoPrintDocketLabel
            End Get
        End Property

        Public Function CountHiddenImages() As Integer
            Return Documents.HiddenPageCount
        End Function

        Public ReadOnly Property HasOriginalImage As Boolean
            Get
                Return Documents.Any(Function(d) Not d.IsDeleted AndAlso d.HasOriginalImage)
            End Get
        End Property

        ''' <summary>Pastes pages copied from another docket into this one (see cDocuments.PasteImages) and stores it.</summary>
        Public Sub PasteImages(ByVal pFromCaseDocketID As Integer, ByVal pFromDocSequence As Integer, ByVal pToDocSequence As Integer, ByVal pMode As String)
            Documents.PasteImages(pFromCaseDocketID, pFromDocSequence, pToDocSequence, pMode)
            DocumentCount = Documents.Count
            Save()
        End Sub

#Region "E-recording"

        ''' <summary>The e-recording of the docket's document (through its first page); Nothing when it was not sent.</summary>
        Private Function ERecordOf() As ceRecord
            Dim lFirst As cDocument = Documents.FirstOrDefault(Function(d) d.eRecordID > 0)
            Return If(lFirst Is Nothing, Nothing, lFirst.eRecord)
        End Function

        ''' <summary>1 when the docket's document was sent to e-recording, else 0 (screens add them up).</summary>
        Public ReadOnly Property ERecordCaseDocket As Integer
            Get
                Return If(Documents.Any(Function(d) d.eRecordID > 0), 1, 0)
            End Get
        End Property

        ''' <summary>Whether the recorder recorded the docket's document.</summary>
        Public ReadOnly Property Recorded As Boolean
            Get
                Dim lRecord As ceRecord = ERecordOf()
                Return lRecord IsNot Nothing AndAlso lRecord.RecordDate > Date.MinValue
            End Get
        End Property

        ''' <summary>The case parties (IDs) that may be named in a recording: the defendants, or the filing parties.</summary>
        Public Function GetERecordNames(ByVal pType As eNameType) As List(Of Integer)
            If ParentCase Is Nothing Then Return New List(Of Integer)
            Return ParentCase.CaseParties.Where(Function(p) p.CasePartyTypeClass IsNot Nothing AndAlso p.CasePartyTypeClass.AllowERecord AndAlso
                                                    If(pType = eNameType.Defendants, p.IsADefendant, p.CasePartyTypeClass.FilingParty)).Select(Function(p) p.CasePartyID).ToList
        End Function

        ''' <summary>
        ''' Sends the docket's document to e-recording as pDocumentType under the given case parties
        ''' and typed names: a submitted row of tbleRecord that its pages point to. False when the
        ''' docket has no pages or names no one.
        ''' </summary>
        Public Function Record(ByVal pDocumentType As String, ByVal pPlaintiffs As List(Of Integer), ByVal pDefendants As List(Of Integer), ByVal pFreetypePlaintiffs As List(Of String), ByVal pFreetypeDefendants As List(Of String)) As Boolean
            If Documents.Count = 0 Then Return False
            Dim lNames As New List(Of String)
            For Each lID As Integer In If(pPlaintiffs, New List(Of Integer))
                Dim lParty As cCaseParty = If(ParentCase Is Nothing, Nothing, ParentCase.CaseParties.GetByCasePartyID(lID))
                If lParty IsNot Nothing Then lNames.Add("G:" & lParty.DisplayName)
            Next
            lNames.AddRange(If(pFreetypePlaintiffs, New List(Of String)).Where(Function(n) Not String.IsNullOrWhiteSpace(n)).Select(Function(n) "G:" & n.Trim))
            For Each lID As Integer In If(pDefendants, New List(Of Integer))
                Dim lParty As cCaseParty = If(ParentCase Is Nothing, Nothing, ParentCase.CaseParties.GetByCasePartyID(lID))
                If lParty IsNot Nothing Then lNames.Add("E:" & lParty.DisplayName)
            Next
            lNames.AddRange(If(pFreetypeDefendants, New List(Of String)).Where(Function(n) Not String.IsNullOrWhiteSpace(n)).Select(Function(n) "E:" & n.Trim))
            If lNames.Count = 0 Then Return False
            Dim lRecord As New ceRecord(_DB) With {.CaseDocketID = CaseDocketID, .DocumentType = pDocumentType, .Names = String.Join(vbCrLf, lNames), .DateSubmitted = _DB.GetCurrentDateTime}
            lRecord.Save()
            For Each lPage As cDocument In Documents
                lPage.eRecordID = lRecord.ID
                lPage.Save()
            Next
            Return True
        End Function

        ''' <summary>Lets the docket be recorded again: its pages no longer point to the last recording.</summary>
        Public Sub ResetERecordIDs()
            For Each lPage As cDocument In Documents.Where(Function(d) d.eRecordID > 0)
                lPage.eRecordID = 0
                lPage.Save()
            Next
        End Sub

        ''' <summary>Takes the docket's document out of the package sent to the recorder (while it is not recorded).</summary>
        Public Sub RecallDocument()
            Dim lRecord As ceRecord = ERecordOf()
            If lRecord Is Nothing OrElse lRecord.RecordDate > Date.MinValue Then Exit Sub
            ResetERecordIDs()
            lRecord.Delete(True)
        End Sub

        ''' <summary>Asks the recorder for the recorded document back; False when the docket was not recorded.</summary>
        Public Function GetRecordedDocument() As Boolean
            Dim lRecord As ceRecord = ERecordOf()
            If lRecord Is Nothing OrElse lRecord.RecordDate = Date.MinValue Then Return False
            lRecord.DocumentRequestDate = _DB.GetCurrentDateTime
            lRecord.Save()
            Return True
        End Function

        ''' <summary>Records the docket through the county's stored procedure (given @CaseDocketID); the error text, empty on success.</summary>
        Public Function RecordDocumentUsingAlternateStoredProcedure(ByVal pProcedureName As String) As String
            Try
                _DB.ExecuteScalarProcedure(pProcedureName, New List(Of KeyValuePair(Of String, Object)) From {New KeyValuePair(Of String, Object)("@CaseDocketID", CaseDocketID)})
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        ''' <summary>Sends the docket's images again through the second stored procedure; the error text, empty on success.</summary>
        Public Function ExecuteSecondAlternateStoredProcedure() As String
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing OrElse lGlobals.AlternateErecordStoredProcedure_2.Length = 0 Then Return "No second e-recording procedure is set."
            Return RecordDocumentUsingAlternateStoredProcedure(lGlobals.AlternateErecordStoredProcedure_2)
        End Function

        ''' <summary>Stamps the docket's images again with its file date and, with pResend, sends them again; the error text, empty on success.</summary>
        Public Function RestampErecordImagesFromAlternateErecordSP(ByVal pResend As Boolean) As String
            Try
                Documents.StampImagesAsync(If(FileDate > Date.MinValue, FileDate, DocketDate))
            Catch ex As Exception
                Return ex.Message
            End Try
            Return If(pResend, ExecuteSecondAlternateStoredProcedure(), "")
        End Function

#End Region

    End Class

End Namespace
