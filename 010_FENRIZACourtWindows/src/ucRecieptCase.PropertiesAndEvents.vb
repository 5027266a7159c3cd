' These members keep a receipt line for one case in step with that case and its financial summary.
' Handlers on the financial object's Update and UpdateCaseItems events redraw the totals and
' reload the charges. Handlers on the case's child add, change and remove events either refresh
' the financial object through UpdateCMF or set flags. While ChangingCase is True, an Assessed
' change is held in bUpdateCMF and run once when ChangingCase returns to False. The setters for
' alerts, active process and future event show or hide labels and start or stop their flash
' timers.
Imports FENRIZA.Common
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.CourtControls
Imports FENRIZA.CourtWin.CourtApp
Imports Interfaces.Business
Imports DTO = BMDTOs
Imports FENRIZA.Court.Windows.Forms

Partial Public Class ucRecieptCase
    Inherits FENRIZAUserControl

#Region " Windows Form Designer generated code "

#End Region

#Region " Private Variables "

    ''' <summary>
    ''' Being WithEvents, any object assigned here has its Update and UpdateCaseItems events routed
    ''' to UpdateControl and UpdateReceiptCaseItems.
    ''' </summary>
    Private WithEvents _CaseMasterFinancial As cCaseMasterFinancial
    ''' <summary>
    ''' Its ChildAdded, ChildChanged and ChildRemoved events are handled below, and UpdateCMF passes
    ''' it to CMF.Refresh.
    ''' </summary>
    Private WithEvents _Case As cCase

#End Region

#Region " Public Overrides WinControls "

    ''' <summary>
    ''' The getter always returns False and the setter discards its value, so UI persistence stays
    ''' off for this control.
    ''' </summary>
    Public Overrides Property AllowPersistUI() As Boolean
        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

#End Region

#Region " Public Properties "
    Public ReadOnly Property Handle As System.IntPtr
        Get
            Return MyBase.Handle
        End Get
    End Property

    Public Property ShowInterestFields() As Boolean
        Get
            Return _ShowInterestFields
        End Get

        Set(ByVal Value As Boolean)
            ' SetInterestFields runs only on a real change, and before the field is stored, so it
            ' still sees the old value in _ShowInterestFields.
            If _ShowInterestFields <> Value Then
                SetInterestFields(Value)
                _ShowInterestFields = Value
            End If
        End Set
    End Property

    Private Property ChangingCase() As Boolean
        Get
            Return _ChangingCase
        End Get
        Set(ByVal value As Boolean)
            _ChangingCase = value
            ' Setting this to False flushes a deferred refresh. bUpdateCMF is cleared before
            ' UpdateCMF is called, so the held refresh runs once.
            If (Not ChangingCase) AndAlso bUpdateCMF = True Then
                bUpdateCMF = False
                UpdateCMF()
            End If
        End Set
    End Property

    Public Property ActiveProcess() As Boolean
        Get
            Return _ActiveProcess
        End Get

        Set(ByVal Value As Boolean)
            _ActiveProcess = Value
            ' The label and its flash timer follow the flag together.
            lblActiveProcess.Visible = _ActiveProcess
            APFlashTimer.Enabled = _ActiveProcess
        End Set
    End Property

    Public Property FutureCourtEvent() As Boolean
        Get
            Return _futureEvent
        End Get

        Set(ByVal Value As Boolean)
            _futureEvent = Value
            lblCourtEventScheduled.Visible = Value
            EventFlashTimer.Enabled = Value
            ' The interval is reset to one second on every set, including when the timer is being
            ' disabled.
            EventFlashTimer.Interval = 1000
        End Set
    End Property

    Public Property CaseAlerts() As Integer
        Get
            Return _caseAlerts
        End Get

        Set(ByVal value As Integer)
            _caseAlerts = value
            ' For example, three active alerts show the label as "      (3)" and start the timer.
            ' Zero or a negative count hides the label and stops the timer.
            If _caseAlerts > 0 Then
                ' show label
                lblCaseAlerts.Visible = True
                lblCaseAlerts.Text = String.Format("      ({0})", _caseAlerts)
                ' turn on timer
                ALFlashTimer.Enabled = True
                ALFlashTimer.Start()
            Else
                lblCaseAlerts.Visible = False
                ' turn off timer
                ALFlashTimer.Stop()
                ALFlashTimer.Enabled = False
            End If
        End Set
    End Property

    Public Property PortionAppliedToPay() As Decimal
        Get
            ' The amount is parsed back from the text box, so it reflects whatever the user last
            ' typed.
            Return FENRIZALib.Conversion.CDecFromString(txtAmountToPay.Text)
        End Get
        Set(ByVal Value As Decimal)
            ' The incoming Value is not used. UpdateAmountPaid runs first, then the box is filled
            ' with MaxAmountCanPayOnCase, unformatted, unlike UpdateControl.
            UpdateAmountPaid(True, False)
            txtAmountToPay.Text = Convert.ToString(_CaseMasterFinancial.MaxAmountCanPayOnCase)
        End Set
    End Property

    Public ReadOnly Property CMF() As cCaseMasterFinancial
        Get
            Return _CaseMasterFinancial
        End Get
    End Property

    Public Property CaseObject() As cCase
        Get
            Return _Case
        End Get
        Set(ByVal Value As cCase)
            _Case = Value
        End Set
    End Property

    Public Property Silent() As Boolean
        Get
            Return _Silent
        End Get
        Set(ByVal Value As Boolean)
            _Silent = Value
        End Set
    End Property

#End Region

#Region " Events "

    Public Event RemoveCase As RemoveCaseEventHandler
    Public Event PortionAppliedChanged As PortionAppliedChangedEventHandler
    Public Event PartialPaymentFeeAdded As PartialPaymentFeeAddedEventHandler
    Public Event ExtensionFeeAdded As ExtensionFeeAddedEventHandler
    Public Event AffidavitPaymentFeeAdded As AffidavitPaymentFeeAddedEventHandler
    Public Event PartialPaymentFeeRemoved As PartialPaymentFeeRemovedEventHandler
    Public Event ExtensionFeeRemoved As ExtensionFeeRemovedEventHandler
    Public Event AffidavitFeeRemoved As AffidavitFeeRemovedEventHandler
    ''' <summary>
    ''' These are Shared, so handlers attach to the type and one raise reaches every listener.
    ''' </summary>
    Public Shared Event HideTrafficSchoolCheckBox As HideTrafficSchoolCheckBoxEventHandler
    Public Shared Event UnHideTrafficSchoolCheckBox As UnHideTrafficSchoolCheckBoxEventHandler

#End Region

#Region " Private Functions "

    Private Sub UpdateControl() Handles _CaseMasterFinancial.Update
        ' Events can arrive while the control is being torn down; touching its labels then would
        ' fail.
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        ShowInterestFields = CMF.NeedsToShowInterestFields
        lblTotal.Text = Format$(CMF.TotalFees(), "N")
        lblPaid.Text = Format$(CMF.TotalPreviousPaid(), "N")
        lblInterestDue.Text = Format$(CMF.TotalInterestDue(), "N")
        ' The outstanding and balance totals depend on CourtGlobal.Globals, while the other totals
        ' take no argument.
        lblOutstanding.Text = Format$(CMF.TotalOutstanding(CourtGlobal.Globals), "N")
        lblApplied.Text = Format$(CMF.TotalPaidOnCase(), "N")
        lblBalance.Text = Format$(CMF.TotalBalance(CourtGlobal.Globals), "N")
        lblAllocate.Text = Format$(CMF.TotalAllocate(), "N")
        ' Each update resets the amount to pay to the case maximum, overwriting any value the user
        ' typed.
        txtAmountToPay.Text = Format$(CMF.MaxAmountCanPayOnCase, "N")
        chkBond.Checked = CMF.UseBonds
    End Sub

    Private Sub UpdateReceiptCaseItems() Handles _CaseMasterFinancial.UpdateCaseItems
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub

        LoadCaseCharges()
    End Sub

    Private Sub _Case_ChildAdded(ByVal sender As System.Object, ByVal e As SharedRemoting.ItemAddedEventArgs) Handles _Case.ChildAdded
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        ' Only added fees trigger the missing-fee check; other child types are ignored.
        If TypeOf e.ItemAdded Is cCaseFee Then
            CheckForMissingFeesForStatute()
        End If
    End Sub

    Private Sub _Case_ChildChanged(ByVal sender As System.Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs) Handles _Case.ChildChanged
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        If TypeOf e.Item Is cCaseProcessAction Then
            ' The names are compared case-insensitively, and only these two properties change the
            ' active-process state.
            If String.Compare(e.PropertyName, "ProcessActionTypeID", True) = 0 OrElse String.Compare(e.PropertyName, "ExecuteStatusCode", True) = 0 Then
                ActiveProcess = _Case.ActiveProcess
            End If
        End If
        If TypeOf e.Item Is cCaseAlert Then
            ' The alert count is recomputed from the whole collection on each alert change rather
            ' than adjusted by one.
            CaseAlerts = (From alert In _Case.CaseAlerts
                          Where alert.Active = True
                        ).Count()
        End If
        If TypeOf e.Item Is cCaseFee Then
            Select Case e.PropertyName
                Case "Assessed"
                    ' just changing Assignment to AssignmentDue in cCaseFee can cause the Assessed date to change
                    If ChangingCase = False Then
                        UpdateCMF()
                    Else
                        ' The refresh is deferred until ChangingCase is set back to False.
                        bUpdateCMF = True
                    End If
                Case "DueDate"
                    ' A due-date change reloads the charges and redraws the totals without
                    ' refreshing the financial object.
                    LoadCaseCharges()
                    UpdateControl()
            End Select
        End If
    End Sub
    Public Sub HandleCaseFeeChanged(ByVal pCF As Business.cCaseFee)
        ' Fees that are Nothing or belong to another case are ignored.
        If Not _Case Is Nothing AndAlso Not pCF Is Nothing AndAlso pCF.CaseID = _Case.CaseID Then
            ' This refreshes unless both flags are True. For example, reducing True and dismissing
            ' False still refreshes.
            If mbReducing = False OrElse mbDismissing = False Then UpdateCMF()
        End If

    End Sub
    Private Sub UpdateCMF()
        CMF.Refresh(_Case, True)
        ' The collection label is updated only once a sent-to-collection date has been set,
        ' meaning not Date.MinValue.
        If Not _Case Is Nothing AndAlso _Case.SentToCollectionDate <> Date.MinValue Then
            SetTextOnlblCollection()
        End If
    End Sub
    Private Sub _Case_ChildRemoved(ByVal sender As System.Object, ByVal e As SharedRemoting.ItemRemovedEventArgs) Handles _Case.ChildRemoved
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub
        ' A removed fee refreshes at once, even while ChangingCase is True, unlike the deferred
        ' Assessed path.
        If Not _Case Is Nothing AndAlso TypeOf e.ItemRemoved Is cCaseFee Then
            UpdateCMF()
        End If
    End Sub

#End Region

End Class
