' The court type's settings of a process action type (what an action of that type starts with),
' and the e-mails sent from a case: the dockets attached to them and their service to each address.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseCourtTypeProcessActionType

        ''' <summary>
        ''' Each property below reads and writes its value under one field name, the same string in
        ''' getter and setter; keep both strings equal to the property name when renaming, or the
        ''' value no longer round-trips.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property ChargeExtraditionRadius As String
            Get
                Return CStrFromObj(GetValue("ChargeExtraditionRadius"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeExtraditionRadius", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ChargeReleaseOptions As String
            Get
                Return CStrFromObj(GetValue("ChargeReleaseOptions"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeReleaseOptions", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Method As String
            Get
                Return CStrFromObj(GetValue("Method"))
            End Get
            Set(ByVal value As String)
                SetValue("Method", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ReleaseOptions As String
            Get
                Return CStrFromObj(GetValue("ReleaseOptions"))
            End Get
            Set(ByVal value As String)
                SetValue("ReleaseOptions", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ScanDocketCodes As String
            Get
                Return CStrFromObj(GetValue("ScanDocketCodes"))
            End Get
            Set(ByVal value As String)
                SetValue("ScanDocketCodes", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CourtTypeDefault As Boolean
            Get
                Return CBoolFromObj(GetValue("CourtTypeDefault"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CourtTypeDefault", value)
            End Set
        End Property

        Public ReadOnly Property ProcessActionType As cProcessActionType
            Get
                ' When GlobalClass is absent or not a cGlobal, the property yields Nothing instead
                ' of failing, so callers must check the result.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' The type is found again on every read, by this row's ProcessActionTypeID among
                ' the globals' ProcessActionTypes.
                Return If(lGlobals Is Nothing, Nothing, lGlobals.ProcessActionTypes.GetByID(ProcessActionTypeID))
            End Get
        End Property

    End Class

    Partial Public Class cCaseProcessAction

        ''' <summary>The release options an action of its type starts with in the case's court type.</summary>
        Public Function GetDefaultBondReleaseOptions() As String
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            ' Without globals or a parent case there is no court type to match against, so the
            ' answer is "" rather than Nothing.
            If lGlobals Is Nothing OrElse ParentCase Is Nothing Then Return ""
            ' Takes the first setting row matching both the case's court type and this action's
            ' type; with several matches, the earlier one in the globals' list wins. Example:
            ' court type 3, action type 7 picks row (3, 7) and ignores (3, 8) and (4, 7).
            Dim lType As cCourtTypeProcessActionType = lGlobals.CourtTypeProcessActionTypes.FirstOrDefault(Function(t) t.CourtTypeID = ParentCase.CourtTypeID AndAlso t.ProcessActionTypeID = ProcessActionTypeID)
            ' A missing row and a Nothing ReleaseOptions both become "", so callers always get a
            ' string.
            Return If(lType Is Nothing, "", If(lType.ReleaseOptions, ""))
        End Function

    End Class

    Partial Public Class cCaseEmail

        <DBColumn("nvarchar")>
        Public Property ToAddresses As String
            Get
                Return CStrFromObj(GetValue("ToAddresses"))
            End Get
            Set(ByVal value As String)
                SetValue("ToAddresses", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue stands for "no date" and is stored as Nothing instead of as a date
                ' value.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>The addresses the e-mail went to, "a; b".</summary>
        Public ReadOnly Property ToAddresses_SemiDelimited As String
            Get
                ' Splits on ";", trims each piece, drops empty pieces, and rejoins with "; ".
                ' Example: "a;; b ;" becomes "a; b".
                Return String.Join("; ", If(ToAddresses, "").Split(";"c).Select(Function(a) a.Trim).Where(Function(a) a <> ""))
            End Get
        End Property

        ''' <summary>The body as plain text, its HTML tags taken out (the case's Emails tab shows it).</summary>
        Public ReadOnly Property BodyNonHTML As String
            Get
                ' Tags are removed before entities are decoded; decoding first would turn escaped
                ' text such as "&lt;b&gt;" into a tag that then gets stripped. Example: "<p>A
                ' &amp; B</p>" gives "A & B".
                Return Net.WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Replace(If(Body, ""), "<[^>]*>", ""))
            End Get
        End Property

        ''' <summary>The dockets attached to the e-mail (tblCaseEmailDocument by CaseEmailUID).</summary>
        Public ReadOnly Property CaseEmailDocuments As cCaseEmailDocuments
            Get
                ' A new collection is built on each read, so every access queries again and edits
                ' to an earlier returned collection are not kept here.
                Dim lDocuments As New cCaseEmailDocuments(_DB)
                ' A new e-mail has no stored ID to match, so it gets an empty collection without a
                ' query.
                If Not IsNew Then lDocuments.LoadBySQL("SELECT * FROM tblCaseEmailDocument WHERE CaseEmailUID = @ID", _DB.Param("@ID", CaseEmailID))
                Return lDocuments
            End Get
        End Property

        ''' <summary>Stores that the docket was attached to the e-mail; the stored record is returned.</summary>
        Public Function CreateCaseEmailDocumentRecords(ByVal pDocket As cCaseDocket) As cCaseEmailDocument
            ' The link takes this e-mail's CaseEmailID as it is at the call, so the e-mail must
            ' already be stored for the link to point at it; the docket's ID, number and case are
            ' copied onto the link.
            Dim lDocument As New cCaseEmailDocument(_DB) With {.CaseEmailUID = CaseEmailID, .CaseDocketID = pDocket.CaseDocketID, .DocketNumber = pDocket.DocketNumber, .CaseID = pDocket.CaseID}
            ' Saved at once, apart from any save of the e-mail itself.
            lDocument.Save()
            Return lDocument
        End Function

        ''' <summary>Stores the service of the docket (0 for none) by the e-mail to each address.</summary>
        Public Sub CreateCaseDocumentServiceRecordsForEmailAddressList(ByVal pAddresses As List(Of String), ByVal pCaseDocketID As Integer)
            ' One service record per list entry; a repeated address gives a repeated record, since
            ' the list is not deduplicated.
            For Each lAddress As String In pAddresses
                ' Created inside the e-mail's CaseDocumentServices, so the single Save after the
                ' loop stores them together.
                Dim lService As cCaseDocumentService = CaseDocumentServices.CreateNew
                lService.CaseEmailID = CaseEmailID
                lService.CaseDocketID = pCaseDocketID
                ' A Nothing entry becomes "" before trimming.
                lService.EmailAddress = If(lAddress, "").Trim
            Next
            ' One Save for the whole collection; with an empty list nothing new is added, but the
            ' Save still runs.
            CaseDocumentServices.Save()
        End Sub

    End Class

    Partial Public Class cCaseDocumentService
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
        Public Property EmailAddress As String
            Get
                Return CStrFromObj(GetValue("EmailAddress"))
            End Get
            Set(ByVal value As String)
                SetValue("EmailAddress", value)
            End Set
        End Property

    End Class

End Namespace
