' Scan batches' rules that the scanning screens call: what a queue type allows (its own flags and
' the user's right), how it shows the batch, the batch's defaults, its cases, and whether it is
' ready to leave its queue or be finalized.
Namespace FENRIZA.Court.Business

    Partial Public Class cScanBatchQueueType

        ''' <summary>
        ''' CaseDockets is another name for Docket and holds the same value 1. A stored ViewStyle of
        ''' 1 therefore equals both names, and a check against either one matches.
        ''' </summary>
        Public Enum eViewStyle
            Document = 0
            Docket = 1
            CaseDockets = Docket
        End Enum

        ''' <summary>
        ''' The eCaseNumberFormat property below gives a typed view of the integer CaseNumberFormat
        ''' through this enum: 0 is SingleCaseNumber and 1 is Delimeted.
        ''' </summary>
        Public Enum enumCaseNumberFormat
            SingleCaseNumber = 0
            Delimeted = 1
        End Enum

        ''' <summary>
        ''' Each flag's column name is the same as its property name. CanAllow reads the flag
        ''' through FieldByName with the action string, so CanAllow("RedactImages") reads this
        ''' group's RedactImages column.
        ''' </summary>
        <DBColumn("bit")>
        Public Property ScanImages As Boolean
            Get
                Return CBoolFromObj(GetValue("ScanImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ScanImages", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AddImages As Boolean
            Get
                Return CBoolFromObj(GetValue("AddImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AddImages", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property RemoveImages As Boolean
            Get
                Return CBoolFromObj(GetValue("RemoveImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RemoveImages", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property RescanImages As Boolean
            Get
                Return CBoolFromObj(GetValue("RescanImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RescanImages", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property RedactImages As Boolean
            Get
                Return CBoolFromObj(GetValue("RedactImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RedactImages", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property EditDockets As Boolean
            Get
                Return CBoolFromObj(GetValue("EditDockets"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EditDockets", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CreateDockets As Boolean
            Get
                Return CBoolFromObj(GetValue("CreateDockets"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CreateDockets", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property EditDocketInfo As Boolean
            Get
                Return CBoolFromObj(GetValue("EditDocketInfo"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EditDocketInfo", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AssignReferenceNumbers As Boolean
            Get
                Return CBoolFromObj(GetValue("AssignReferenceNumbers"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AssignReferenceNumbers", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowPrintDocketLabel As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPrintDocketLabel"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPrintDocketLabel", value)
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

        <DBColumn("bit")>
        Public Property AutoDisplayCaseSearch As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoDisplayCaseSearch"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoDisplayCaseSearch", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ShowReferenceNumberField As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowReferenceNumberField"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowReferenceNumberField", value)
            End Set
        End Property

        ''' <summary>
        ''' The stored integer is cast without a range check. A column value of 5 comes back as
        ''' eViewStyle 5, which matches no named member.
        ''' </summary>
        <DBColumn("int")>
        Public Property ViewStyle As eViewStyle
            Get
                Return CType(CIntFromObj(GetValue("ViewStyle")), eViewStyle)
            End Get
            Set(ByVal value As eViewStyle)
                SetValue("ViewStyle", CInt(value))
            End Set
        End Property

        ''' <summary>
        ''' Setting this property writes the integer into CaseNumberFormat, so Delimeted stores 1.
        ''' Reading it casts that integer back, again without a range check.
        ''' </summary>
        Public Property eCaseNumberFormat As enumCaseNumberFormat
            Get
                Return CType(CaseNumberFormat, enumCaseNumberFormat)
            End Get
            Set(ByVal value As enumCaseNumberFormat)
                CaseNumberFormat = CInt(value)
            End Set
        End Property

        ''' <summary>Whether the queue type allows the action (its flag of that name) and the user holds the queue's right.</summary>
        Public Function CanAllow(ByVal pAction As String) As Boolean
            ' The right is checked before the flag. With an empty RightName only the flag matters.
            ' With a RightName set, a missing current user or a user without that right gives
            ' False whatever the flag holds.
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            If Not String.IsNullOrEmpty(RightName) AndAlso (lUser Is Nothing OrElse Not lUser.Rights.CanAccess(RightName)) Then Return False
            ' The action is trimmed, so " AddImages " works. A name with no matching field gives
            ' False instead of reaching FieldByName.
            Return FieldExists(pAction.Trim) AndAlso CBoolFromObj(FieldByName(pAction.Trim))
        End Function

        ''' <summary>Whether the queue type allows any of the actions, given as "a,b,c".</summary>
        Public Function CanAllowAnyOf(ByVal pActions As String) As Boolean
            ' Nothing is treated as an empty list, and blank entries are skipped. Any stops at the
            ' first allowed action. For example, "ScanImages, ,AddImages" tests ScanImages, skips
            ' the blank, then tests AddImages only if ScanImages was refused. Each test repeats
            ' the right check.
            Return If(pActions, "").Split(","c).Any(Function(a) a.Trim <> "" AndAlso CanAllow(a))
        End Function

    End Class

    Partial Public Class cScanBatch

        ''' <summary>
        ''' The count and ID columns are read through CIntFromObj and written as plain integers.
        ''' </summary>
        <DBColumn("int")>
        Public Property DefaultDocumentCount As Integer
            Get
                Return CIntFromObj(GetValue("DefaultDocumentCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultDocumentCount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ExpectedPageCount As Integer
            Get
                Return CIntFromObj(GetValue("ExpectedPageCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExpectedPageCount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property StampOnlyQueueTypeID As Integer
            Get
                Return CIntFromObj(GetValue("StampOnlyQueueTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("StampOnlyQueueTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property DefaultDocketCodeID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultDocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultDocketCodeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Comments As String
            Get
                Return CStrFromObj(GetValue("Comments"))
            End Get
            Set(ByVal value As String)
                SetValue("Comments", value)
            End Set
        End Property

        ''' <summary>The cases the batch's dockets are filed on, as they are opened during the scan.</summary>
        Public ReadOnly Property GlobalCases As New List(Of cCase)

        ''' <summary>
        ''' Despite its name, this returns the matching case or Nothing, not a Boolean. It searches
        ''' the list in order, so with duplicate CaseIDs the first one added wins.
        ''' </summary>
        Public Function GlobalCasesContains(ByVal pCaseID As Integer) As cCase
            Return GlobalCases.FirstOrDefault(Function(c) c.CaseID = pCaseID)
        End Function

        ''' <summary>
        ''' Any positive user ID counts as checked out. FinalizeBatch sets it back to 0 when it
        ''' checks the batch in.
        ''' </summary>
        Public ReadOnly Property IsCheckedOut As Boolean
            Get
                Return CheckedOutByUserID > 0
            End Get
        End Property

        ''' <summary>Whether the batch may leave the queue: each docket has a case and, when the queue checks image counts, its expected pages.</summary>
        Public Function IsDoneWithQueue(ByVal pQueueType As cScanBatchQueueType) As Boolean
            ' Without a queue type there are no rules to test against, so the batch counts as not
            ' done.
            If pQueueType Is Nothing Then Return False
            ' Deleted dockets are ignored. A batch whose dockets are all deleted, or that has
            ' none, passes and returns True.
            For Each lDocket As cCaseDocket In CaseDockets.Where(Function(d) Not d.IsDeleted)
                ' A CaseID of 0 or less means the docket has not been filed on a case yet, which
                ' alone keeps the batch in the queue.
                If lDocket.CaseID <= 0 Then Return False
                ' Page counts are compared only when the queue verifies them, the docket expects
                ' more than 0 pages, and the docket has been saved. For example, expected 3 with 2
                ' documents gives False. A new docket with the same mismatch is skipped.
                If pQueueType.VerifyImageCount AndAlso lDocket.ExpectedImageCount > 0 AndAlso Not lDocket.IsNew AndAlso lDocket.Documents.Count <> lDocket.ExpectedImageCount Then Return False
            Next
            Return True
        End Function

        ''' <summary>Whether the batch may be finalized from the queue: the queue finalizes batches, the user may, and the batch is done with it.</summary>
        Public Function IsReadyToFinalize(ByVal pQueueType As cScanBatchQueueType) As Boolean
            ' AndAlso stops at the first failing test, so the docket loop in IsDoneWithQueue runs
            ' last and only when the cheaper tests pass. CanAllow("FinalizeBatch") adds the user's
            ' right to the flag test. A FinalizeDate other than Date.MinValue means the batch was
            ' already finalized, so it cannot be finalized twice.
            Return pQueueType IsNot Nothing AndAlso pQueueType.FinalizeBatch AndAlso pQueueType.CanAllow("FinalizeBatch") AndAlso FinalizeDate = Date.MinValue AndAlso IsDoneWithQueue(pQueueType)
        End Function

        ''' <summary>Completes the batch: its open queue ends, it is marked finalized by the user and checked in; True when done.</summary>
        Public Function FinalizeBatch() As Boolean
            ' One timestamp taken from the database is used both to end the queue and as
            ' FinalizeDate, so the two times agree.
            Dim lNow As Date = _DB.GetCurrentDateTime
            ' The active queue is completed first, before the batch's own finalize fields are set
            ' and saved.
            CompleteActiveQueue(lNow, False)
            FinalizeDate = lNow
            ' Without a current user the batch is recorded as finalized by party 0.
            FinalizeByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            ' Clearing the check-out user and date checks the batch back in, so IsCheckedOut turns
            ' False.
            CheckedOutByUserID = 0
            CheckedOutDate = Nothing
            ' Nothing here calls IsReadyToFinalize, so the readiness test is left to the caller.
            ' The method returns True once Save returns.
            Save()
            Return True
        End Function

    End Class

End Namespace
