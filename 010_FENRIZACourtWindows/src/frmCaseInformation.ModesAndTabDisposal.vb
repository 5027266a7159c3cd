' Part of the case information form that defines its view and open modes, the callback signatures
' it uses, the list of in-court windows, and its teardown routines. Each teardown routine releases
' one piece of the form's state and then sets the field to Nothing, so other code sees the piece
' as absent and can rebuild it. The docket grid control's key handler is detached from the MDI
' parent before that control is disposed. One event handler refreshes the top case tab when the
' case style changes.
Option Explicit On
Option Strict On

Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.InCourt

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Detail is 0 and List is 1. Normal, View and SingleCase all have the value 0, so they cannot
    ''' be told apart from Detail by comparison. Only Dock is a separate value, 2.
    ''' </summary>
    Public Enum eViewMode
        Detail = 0
        List = 1
        ' Further names the screen's routines give the detail view, and the docked state.
        Normal = Detail
        View = Detail
        SingleCase = Detail
        Dock = 2
    End Enum

    ''' <summary>
    ''' Keep the explicit numbers when adding members so the existing values do not shift.
    ''' </summary>
    Public Enum eOpenMode
        ''' <summary>
        ''' None is -1, which lies outside the 0 to 5 run. A caller can use it to mean no mode
        ''' without matching a real one.
        ''' </summary>
        SingleCase = 0
        MultipleCases = 1
        List = 2
        CourtDocket = 3
        CaseSearch = 4
        Maintenance = 5
        None = -1
        ' The names that the main window and the constructor give the same modes.
        Detail = SingleCase
        omEditObject = SingleCase
        omSelect = List
        omMultiSelect = List
    End Enum


    ''' <summary>
    ''' The first two delegate types are private to the form. The rest are public, so code outside
    ''' the form can build handlers with matching signatures.
    ''' </summary>
    Private Delegate Sub ShowReleaseDialogEventHandler()
    Private Delegate Sub SelectionChangedEventHandler(ByVal caseIDs As IEnumerable(Of Integer))
    Public Delegate Sub AddAttachmentEventHandler(pStream As System.IO.Stream, pName As String, redact As Boolean, docketdesc As String, caseDocketID As Integer)
    Public Delegate Sub CashierMeEventHandler(ByVal pcCase As FENRIZA.Court.Business.cCase)
    Public Delegate Sub ClearAttachmentsEventHandler()
    Public Delegate Sub CopyFromThisCaseDocketEventHandler(pCasedocketID As Integer, pDocuemntSequence As Integer)
    Public Delegate Sub FocusCitationFieldEventHandler(pFieldName As String)
    Public Delegate Sub PasteToThisCaseDocketEventHandler(pCasedocket As FENRIZA.Court.Business.cCaseDocket, pdocumentSequence As Integer)
    Public Delegate Sub PasteToThisCaseNoteEventHandler(pCaseNote As FENRIZA.Court.Business.cCaseNote, pdocumentSequence As Integer)
    Public Delegate Sub SendEmailEventHandler()

#Region "Lower Item Variables"

#End Region
#Region "Upper Tab Variables"

#End Region
#Region "the rest"

    ''' <summary>
    ''' The property starts as an empty list. DisposeInCourtForms disposes each window in it and
    ''' then replaces the property with Nothing.
    ''' </summary>
    Private Property _inCourtWindows() As List(Of FENRIZA.Court.InCourt.frmMain) = New List(Of FENRIZA.Court.InCourt.frmMain)

#End Region

#Region "dispose methods "
    ''' <summary>
    ''' Every routine in this region follows the same pattern: dispose only if present, then drop
    ''' the reference. A repeated call finds Nothing, so it does nothing.
    ''' </summary>
    Private Sub DisposePetitions()
        If (Not _ucPetitions Is Nothing) Then
            _ucPetitions.Dispose()
        End If
        _ucPetitions = Nothing
    End Sub
    Private Sub DisposeForeclosures()
        If (Not _ucForeclosure Is Nothing) Then
            _ucForeclosure.Dispose()
        End If
        _ucForeclosure = Nothing
    End Sub
    Private Sub DisposeDivorce()
        If (Not _ucDivorce Is Nothing) Then
            _ucDivorce.Dispose()
        End If
        _ucDivorce = Nothing
    End Sub
    ''' <summary>
    ''' This routine only drops the reference. No Dispose is called on the court type.
    ''' </summary>
    Private Sub DisposeCourtType()

        _courtType = Nothing
    End Sub
    ''' <summary>
    ''' Each window is disposed first, then the list is emptied, and finally the list reference
    ''' itself is removed.
    ''' </summary>
    Private Sub DisposeInCourtForms()
        If (Not _inCourtWindows Is Nothing) Then
            For Each frmChild In _inCourtWindows
                frmChild.Dispose()
            Next
            _inCourtWindows.Clear()
        End If

        _inCourtWindows = Nothing
    End Sub
    Private Sub DisposeNotes()
        If (Not _ucNotes Is Nothing) Then
            _ucNotes.Dispose()
        End If
        _ucNotes = Nothing
    End Sub

    Private Sub DisposeCivilDispositions()
        If (Not _ucCivilDisposition Is Nothing) Then
            _ucCivilDisposition.Dispose()
        End If
        _ucCivilDisposition = Nothing
    End Sub

    Private Sub DisposeCasePartiesHistory()
        If (Not _ucCasePartiesHistory Is Nothing) Then
            _ucCasePartiesHistory.Dispose()
        End If
        _ucCasePartiesHistory = Nothing
    End Sub

    Private Sub DisposeCasePArties()
        If (Not _myCaseParties Is Nothing) Then
            _myCaseParties.Dispose()
        End If
        _myCaseParties = Nothing
    End Sub

    Private Sub DisposeRegistry()
        If (Not _ucRegistry Is Nothing) Then
            _ucRegistry.Dispose()
        End If
        _ucRegistry = Nothing
    End Sub

    Private Sub DisposeGarnishment()
        If (Not _ucGarnishment Is Nothing) Then
            _ucGarnishment.Dispose()
        End If
        _ucGarnishment = Nothing
    End Sub

    Private Sub DisposePaymentPlans()
        If (Not _ucPaymentPlans Is Nothing) Then
            _ucPaymentPlans.Dispose()
        End If
        _ucPaymentPlans = Nothing
    End Sub
    ''' <summary>
    ''' Both references are only cleared here. Neither the tab nor the selected event is disposed.
    ''' </summary>
    Private Sub Dispose_mCurrentTab_and_selectedEvent()

        mCurrentTab = Nothing
        _selectedEvent = Nothing

    End Sub
    ''' <summary>
    ''' The image controls are not disposed here. Each one only has its events detached through
    ''' RemoveEventsForImageControl, and then the list is emptied and dropped.
    ''' </summary>
    Private Sub DisposeLastImageControls()
        If (Not _LastImageControl Is Nothing) Then
            For Each ctl In _LastImageControl
                RemoveEventsForImageControl(ctl)
            Next
            _LastImageControl.Clear()
        End If

        _LastImageControl = Nothing
    End Sub
    Private Sub DisposeCaseDocketGrid()
        If (Not _ucCaseDocketGrid Is Nothing) Then
            _ucCaseDocketGrid.Dispose()
        End If
        _ucCaseDocketGrid = Nothing
    End Sub
    ''' <summary>
    ''' The CustomKeyEvent handler is removed before Dispose so the MDI parent stops holding, and
    ''' calling into, a disposed control. If the parent is not a frmMain, no removal is attempted
    ''' and the control is still disposed.
    ''' </summary>
    Private Sub DisposeCaseDocketGridControl()
        If (Not _ucCaseDocketGridControl Is Nothing) Then
            If (TypeOf (Me.MdiParent) Is frmMain) Then
                RemoveHandler CType(Me.MdiParent, frmMain).CustomKeyEvent, AddressOf _ucCaseDocketGridControl.ucCaseDocketGridControl_ParentKeyDown
            End If

            _ucCaseDocketGridControl.Dispose()
        End If
        _ucCaseDocketGridControl = Nothing
    End Sub
    Private Sub DisposeCharges()
        If (Not _ucCharges Is Nothing) Then
            _ucCharges.Dispose()
        End If
        _ucCharges = Nothing
    End Sub
    Private Sub DisposeGeneralScreen()
        If (Not _generalScreen Is Nothing) Then
            _generalScreen.Dispose()
        End If
        _generalScreen = Nothing
    End Sub
    Private Sub DisposeCaseExports()
        If (Not _ucCaseExports Is Nothing) Then
            _ucCaseExports.Dispose()
        End If
        _ucCaseExports = Nothing
    End Sub
    Private Sub DisposeForeclosureParcel()
        If (Not _ucForeclosureParcel Is Nothing) Then
            _ucForeclosureParcel.Dispose()
        End If
        _ucForeclosureParcel = Nothing
    End Sub
    Private Sub DisposeForeclosureRedemption()
        If (Not _ucForeclosureRedemption Is Nothing) Then
            _ucForeclosureRedemption.Dispose()
        End If
        _ucForeclosureRedemption = Nothing
    End Sub
    Private Sub DisposeForeclosureCure()
        If (Not _ucForeclosureCure Is Nothing) Then
            _ucForeclosureCure.Dispose()
        End If
        _ucForeclosureCure = Nothing
    End Sub
    Private Sub DisposeCaseEmails()
        If (Not _ucCaseEmails Is Nothing) Then
            _ucCaseEmails.Dispose()
        End If
        _ucCaseEmails = Nothing
    End Sub
    Private Sub DisposeNotifications()
        If (Not _ucNotifications Is Nothing) Then
            _ucNotifications.Dispose()
        End If
        _ucNotifications = Nothing
    End Sub
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' A change in the case style is reflected by redrawing the top-most case tab through
    ''' DisplayTopMostCaseTab.
    ''' </summary>
    Private Sub _case_CaseStyleChanged1(sender As Object, e As EventArgs) Handles _case.CaseStyleChanged
        DisplayTopMostCaseTab()
    End Sub

    Private Sub _ucCaseDocketGridControl_DockChanged(sender As Object, e As EventArgs) Handles _ucCaseDocketGridControl.DockChanged

    End Sub

    Private Sub _ucCaseDocketGridControl_ClassLoadComplete(sender As Object, e As EventArgs) Handles _ucCaseDocketGridControl.ClassLoadComplete

    End Sub

#End Region

End Class
