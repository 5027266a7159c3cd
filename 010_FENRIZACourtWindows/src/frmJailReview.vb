''' <summary>
''' Shows a pending jail case for review and lets the user accept or reject it. The constructor
''' stores the case and picks a checklist by its status. A pending booking is checked for statutes,
''' court type, events and multiple active warrants. A pending warrant only reports the unmatched
''' warrant number and hides both buttons. When any booking check fails, the Accept button becomes a
''' plain close button labelled View Case Details. Accepting re-runs the checks before calling
''' AcceptPendingCase, and rejecting closes and saves the case.
''' </summary>
Public Class frmJailReview
    Sub New(ByVal booking As Court.Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()

        Me._bookingId = booking.CaseID
        Me._booking = booking
        ' Setup must run after InitializeComponent because it fills scMain and relabels btnAccept,
        ' both designer controls.
        SetupDisplay()

    End Sub

    Private _review As ucJailReview
    Private _bookingId As Integer
    Private _booking As Court.Business.cCase
    ''' <summary>
    ''' Set only in SetupBookingVerifyItems when the court type is in the excluded list;
    ''' SalinityCheck reads this same value instead of recomputing it, so the booking setup must
    ''' have run first.
    ''' </summary>
    Private _bExcludeEvents As Boolean = False
    ''' <summary>
    ''' Each ItemsCheck holds one status line for the review label, and only its ItemCheck text is
    ''' used here; i4 is filled only when multiple active warrants are found.
    ''' </summary>
    Private i1 As ItemsCheck
    Private i2 As ItemsCheck
    Private i3 As ItemsCheck
    Private i4 As ItemsCheck

    Private Structure ItemsCheck
        Dim Id As Int16
        Dim ItemCheck As String
    End Structure

    Private Structure ItemsPassFail
        Dim Id As Int16
        Dim PassFail As Boolean
    End Structure

    ''' <summary>
    ''' _bAllPassed picks the Accept button's label, while _bAccepted turns True only after
    ''' AcceptPendingCase returns and is what btnAccept_Click checks before setting OK.
    ''' </summary>
    Private _bAllPassed As Boolean = False
    Private _bAccepted As Boolean = False
    Private Sub SetupDisplay()
        ' Abort is set before any checks run; within this class only a completed accept (OK) or a
        ' reject (Cancel) replaces it.
        DialogResult = System.Windows.Forms.DialogResult.Abort
        DisplayForm()
    End Sub

    Private Sub DisplayForm()
        ' Status comparisons ignore case. Any other status adds nothing to the panel and leaves
        ' _bAllPassed False, so the button reads View Case Details.
        If String.Compare(_booking.CaseStatus, "bookingp", True) = 0 Then
            SetupBookingVerifyItems()
        ElseIf String.Compare(_booking.CaseStatus, "warrantp", True) = 0 Then
            SetupWarrantVerifyItems()
        End If

        ' On the warrant path _bAllPassed is never set, so it stays False there too;
        ' btnAccept_Click relies on this exact button text.
        If _bAllPassed = False Then
            Me.btnAccept.Text = "View Case Details"
        Else
            Me.btnAccept.Text = "Accept"
        End If
    End Sub
    Private Sub SetupBookingVerifyItems()
        Dim id As Integer = _booking.CaseID
        Dim allValid As Boolean = True
        ' Every line starts as Passed and only its own failing check overwrites it, so the label
        ' lists all three results rather than just the first failure.
        i1.ItemCheck = "Statutes Set: Passed"
        i2.ItemCheck = "Court Type Set: Passed"
        i3.ItemCheck = "Case Events Set: Passed"
        scMain.Panel1.Controls.Clear()
        'Can't show the case number 'cause it don't exist.
        _review = New ucJailReview(_booking)
        _review.Dock = System.Windows.Forms.DockStyle.Fill

        Dim charges As Court.Business.cCaseCharges = _booking.CaseCharges
        ' Count is tested first because CheckAllCharges returns True for an empty collection, so a
        ' case with no charges still fails here.
        If charges.Count = 0 OrElse Not CheckAllCharges(charges) Then
            i1.ItemCheck = "Statutes Set: Failed"
            allValid = False
        End If

        ' Fails on an ID of zero or less, a missing court type, or the code pending in any case;
        ' for example, ID 7 with code PENDING still fails.
        If _booking.CourtTypeID <= 0 OrElse _booking.CourtType Is Nothing _
                        OrElse String.Compare(_booking.CourtTypeCode, "pending", True) = 0 Then
            i2.ItemCheck = "Court Type Set: Failed"
            allValid = False
        End If

        Dim events As Court.Business.cCaseEvents = _booking.CaseEvents
        ' The setting is a comma-separated list of court type codes, such as JUV,TRAF. Entries are
        ' compared exactly as split, ignoring case only, and one match turns off the events check.
        Dim stExc() As String = CourtGlobal.Globals.Settings.CourtTypeCodesToExcludeBookingEvents.Split(","c)
        If Not (stExc Is Nothing) Then
            If stExc.Count > 0 Then
                For Each s As String In stExc
                    If String.Compare(s, _booking.CourtTypeCode, True) = 0 Then
                        _bExcludeEvents = True
                        Exit For
                    End If
                Next
                stExc = Nothing
            End If
        End If
        ' With events excluded, a case with zero events still passes line three.
        If _bExcludeEvents = False Then
            If events.Count = 0 Then
                i3.ItemCheck = "Case Events Set: Failed"
                allValid = False
            End If
        End If
        ' More than one active warrant process action fails the case and adds a fourth label line;
        ' with one or none, only the three item lines are shown.
        If CheckForMultipleActiveCPAs(_booking) Then
            i4.ItemCheck = "Manual Intervention Required for Warrant Case: The case currently has multiple active warrants."
            allValid = False
            _review.lblPending.Text = i1.ItemCheck & vbCrLf _
                                      & i2.ItemCheck & vbCrLf _
                                      & i3.ItemCheck & vbCrLf _
                                      & i4.ItemCheck & vbCrLf
        Else
            'Name the check here.  KISS.
            _review.lblPending.Text = i1.ItemCheck & vbCrLf _
                & i2.ItemCheck & vbCrLf _
                & i3.ItemCheck & vbCrLf
        End If

        _bAllPassed = allValid
        scMain.Panel1.Controls.Add(_review)


    End Sub

    Private Sub SetupWarrantVerifyItems()
        Dim id As Integer = _booking.CaseID
        scMain.Panel1.Controls.Clear()
        'Can't show the case number 'cause it don't exist.
        _review = New ucJailReview(_booking)
        _review.Dock = System.Windows.Forms.DockStyle.Fill

        ' Only the first process action's warrant number is reported; with none, the label holds
        ' just the closing hint added below.
        If _booking.CaseProcessActions IsNot Nothing Then
            If _booking.CaseProcessActions.Count() > 0 Then
                _review.lblPending.Text = "The Jail Service could not find a match for Warrant Number: " & _
                        _booking.CaseProcessActions.ElementAt(0).WarrantNumber
            End If
        End If

        ' With both buttons hidden, closing the form is the only way out of a pending warrant
        ' review.
        Me.btnAccept.Visible = False
        Me.btnReject.Visible = False

        _review.lblPending.Text = _review.lblPending.Text & vbCrLf & _
                                  "Close this form to review case details."


        scMain.Panel1.Controls.Add(_review)

    End Sub

    Private Sub btnAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        ' The text reads Accept only when every booking check passed; any other label falls
        ' through to a plain close.
        If String.Compare(btnAccept.Text, "accept", True) = 0 Then
            Try
                ' Exceptions from the checks or AcceptPendingCase are shown and swallowed.
                ' _bAccepted then stays False and the form stays open. The same happens when a
                ' check fails or the user declines the warrant warning.
                SalinityCheck()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Accept Failed", MessageBoxButtons.OK)
            End Try
            If Not _bAccepted Then Exit Sub
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub btnReject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReject.Click
        ' If the configured rejected court type is missing or has an ID of zero or less, the case
        ' keeps its court type but is still closed and saved.
        Dim courtTypeCode As String = CourtGlobal.Globals.Settings.RejectedBookingCourtTypeCode
        Dim courtType As Court.Business.cCourtType = CourtGlobal.Globals.CourtTypes.GetByCourtType(courtTypeCode)
        If Not courtType Is Nothing AndAlso courtType.CourtTypeID > 0 Then
            _booking.CourtTypeID = courtType.CourtTypeID
        End If
        _booking.CaseStatus = "CLOS"
        _booking.Save()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        courtType = Nothing
        courtTypeCode = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Repeats the three item checks against the case's current state rather than trusting
    ''' _bAllPassed. On any failure it redraws the label, warns and returns without accepting.
    ''' </summary>
    Private Sub SalinityCheck(Optional bAccept As Boolean = False)
        Dim id As Integer = _booking.CaseID
        Dim allValid As Boolean = True
        scMain.Panel1.Controls.Clear()
        'Can't show the case number 'cause it don't exist.
        _review = New ucJailReview(_booking)
        _review.Dock = System.Windows.Forms.DockStyle.Fill
        i1.ItemCheck = "Statutes Set: Passed"
        i2.ItemCheck = "Court Type Set: Passed"
        i3.ItemCheck = "Case Events Set: Passed"

        Dim charges As Court.Business.cCaseCharges = _booking.CaseCharges
        If charges.Count = 0 OrElse Not CheckAllCharges(charges) Then
            i1.ItemCheck = "Statutes Set: Failed"
            allValid = False
        End If

        If _booking.CourtTypeID <= 0 OrElse _booking.CourtType Is Nothing _
                        OrElse String.Compare(_booking.CourtTypeCode, "pending", True) = 0 Then
            i2.ItemCheck = "Court Type Set: Failed"
            allValid = False
        End If

        Dim events As Court.Business.cCaseEvents = _booking.CaseEvents
        If _bExcludeEvents = False Then
            If events.Count = 0 Then
                i3.ItemCheck = "Case Events Set: Failed"
                allValid = False
            End If
        End If

        If Not allValid Then
            'Name the check here.  KISS.
            _review.lblPending.Text = i1.ItemCheck & vbCrLf _
                & i2.ItemCheck & vbCrLf _
                & i3.ItemCheck & vbCrLf
            scMain.Panel1.Controls.Add(_review)
            MessageBox.Show("Please correct the invalid items before accepting the pending case.",
                            "Verification Failed!",
                            MessageBoxButtons.OK)
            Exit Sub
        End If

        _review.lblPending.Text = i1.ItemCheck & vbCrLf _
            & i2.ItemCheck & vbCrLf _
            & i3.ItemCheck & vbCrLf
        scMain.Panel1.Controls.Add(_review)

        ' With multiple active warrants the user must confirm; answering No leaves the case
        ' unaccepted and the form open.
        Dim bProceed As Boolean = True
        'Newly added code.
        'A number of warrants have not been updated, so there is no reliance on the jail interface to update the
        'warrant information for the case.
        If Not _booking.CaseProcessActions Is Nothing Then
            If _booking.CaseProcessActions.Count() > 0 Then
                If CheckForMultipleActiveCPAs(_booking) Then
                    If MessageBox.Show("Warning! Warrant case items have not been updated by the Jail Interface. These details will need to be entered manually. Proceed without changes? ",
                                        "Warrant Case Validation Required!",
                                        MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                        bProceed = False
                    End If
                End If
            End If
        End If

        If bProceed Then
            ' AcceptPendingCase runs before the flag is set, so if it throws, _bAccepted stays
            ' False and no OK result is given.
            _booking.AcceptPendingCase()
            _bAccepted = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Counts process actions whose type is found and marked ActiveProcess and whose ExecuteStatus
    ''' lookup exists, has a non-empty key and is Active. For example, two of three actions passing
    ''' every test gives 2, so True; one passing gives False.
    ''' </summary>
    Private Function CheckForMultipleActiveCPAs(ByVal bookingCase As Court.Business.cCase) As Boolean
        'This is getting ugly deep.  
        'Check for multiple active CPAs with the same executestatuscode and return true if this case has more than 1
        Dim cnt As Integer = 0
        Dim _e As Court.Business.cProcessActionType
        For Each cpa As Court.Business.cCaseProcessAction In bookingCase.CaseProcessActions
            If cpa.ProcessActionTypeID > 0 Then
                _e = CourtGlobal.Globals.ProcessActionTypes.GetByID(cpa.ProcessActionTypeID)
                If Not _e Is Nothing Then
                    If _e.ActiveProcess Then
                        'We've got an active processaction type, now let's see what it is - Pending/Open or not.
                        'Get executestatus.
                        Dim _l As Court.Business.cLookup = CourtGlobal.Globals.Lookups.GetByCode(cpa.ExecuteStatusCode, "ExecuteStatus")

                        If Not _l Is Nothing Then
                            If Not String.IsNullOrEmpty(_l.LookupKey) Then
                                If _l.Active Then
                                    'This process-action-type in the case is active...add to active count.
                                    cnt += 1
                                End If
                            End If
                        End If

                    End If
                End If

            End If
        Next

        Return cnt > 1
    End Function

    ''' <summary>
    ''' Any charge with an InitialStatuteID of zero or less fails the whole set, so IDs 12 and 0
    ''' give False; an empty collection returns True.
    ''' </summary>
    Private Function CheckAllCharges(ByVal charges As Court.Business.cCaseCharges) As Boolean
        Dim allPass As Boolean = True
        For Each chg As Court.Business.cCaseCharge In charges
            If chg.InitialStatuteID <= 0 Then
                allPass = False
            End If
        Next
        Return allPass
    End Function

End Class
