' Tests of the in-court window (005) against the SQL Server stand-in with the schema of
' 022_FENRIZACourtBusiness/src/Schema loaded (COURT_TEST_DB, else 127.0.0.1:1433). Each test makes
' its own case and works the window's screens as the program joins them.
Imports System.Reflection

' The test classes share the window's static globals (CourtGlobals.Globals), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds one instance for each test class that declares IClassFixture of it and disposes it
''' after that class's tests have run. It connects to the database, logs in and publishes the data
''' layer's globals, which every case, charge and form built by the tests goes through.
''' </summary>
Public Class InCourtFixture
    Implements IDisposable

    ''' <summary>
    ''' Owned by the fixture and disposed in Dispose. Every business object the tests create takes
    ''' its Database and Globals from here through G.
    ''' </summary>
    Public ReadOnly DataLayer As CourtDataLayer

    Public Sub New()
        ' Setting COURT_TEST_DB points the tests at another database. A missing or empty variable
        ' falls back to the local default on port 1433.
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        DataLayer = New CourtDataLayer(True, lConnection, False, 0)
        DataLayer.LoginUser("admin", "admin", True, False, False)
        ' The window and the shared court controls each read a static Globals, so both must be set
        ' before any form is built. Each new fixture overwrites them, and because parallel runs
        ' are off, only one class's fixture is in force at a time.
        CourtGlobals.Globals = DataLayer.Globals
        FENRIZA.Court.CourtControls.CourtControlsGlobals.Globals = DataLayer.Globals
        ' With ThrowException, an exception raised in a form's event handler reaches the calling
        ' test instead of going to the thread-exception dialog. A failing handler then fails the
        ' test rather than leaving a window open.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    Public ReadOnly Property G As cGlobal
        Get
            Return DataLayer.Globals
        End Get
    End Property

    ''' <summary>A stored case of the seeded court type with the given number of charges.</summary>
    Public Function NewCase(ByVal pCharges As Integer) As cCase
        ' A random ten-hex-digit suffix keeps case numbers apart across runs against the same
        ' database, and the tests find the case in grids by this number.
        Dim lCase As New cCase(G.Database, G) With {.CaseNumber = "ICP-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        ' The first Save stores the bare case. The charges created in the loop are stored only by
        ' the second Save, so the case a caller gets back already has its charges persisted.
        lCase.Save()
        For i As Integer = 1 To pCharges
            ' Charges are numbered 1 to pCharges in order of creation, and that number later shows
            ' in grid labels such as "1. ". With pCharges of 0 the loop is skipped and the case
            ' has no charges.
            lCase.CaseCharges.CreateNew().ChargeCount = i
        Next
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>
    ''' Reads the charge back into a new object, so assertions see what was stored rather than the
    ''' in-memory charge the screen edited. The assertion fails the test unless Load reports exactly
    ''' one row.
    ''' </summary>
    Public Function Reloaded(ByVal pCharge As cCaseCharge) As cCaseCharge
        Dim lCharge As New cCaseCharge(G.Database, G)
        Assert.Equal(1, lCharge.Load(pCharge.CaseChargeID))
        Return lCharge
    End Function

    ''' <summary>The window on a new hearing of the given case, the user having picked the case and its Details tab.</summary>
    Public Function OpenOnCase(ByVal pCase As cCase) As frmMain
        ' The hearing is at 9 a.m. today. It is saved so it has an ID before the case is scheduled
        ' onto it, and the case is saved again so that scheduling is stored.
        Dim lHearing As New cEvent(G.Database, G) With {.StartDateTime = Date.Today.AddHours(9), .EventTypeDescription = "ARRAIGNMENT"}
        lHearing.Save()
        pCase.ScheduleCaseEvent(lHearing)
        pCase.Save()
        ' frmMain is built over this docket manager, which holds the one hearing and the case the
        ' window lists.
        Dim lDocket As New cCourtDocketManager
        lDocket.LoadEvents({lHearing})
        lDocket.AddCase(pCase)
        Dim lMain As New frmMain(lDocket)
        lMain.Show()
        ' DoEvents lets the shown form finish loading and filling its case grid before the grid is
        ' searched.
        Application.DoEvents()
        Dim lCases As C1.Win.C1FlexGrid.C1FlexGrid = CType(lMain.Controls.Find("fgCaseInfo", True).Single, C1.Win.C1FlexGrid.C1FlexGrid)
        Dim lNumber As String = pCase.CaseNumber
        ' Looks at the data rows only, skipping the fixed header rows. For example, with 1 fixed
        ' row and a Count of 3, the range is rows 1 and 2. Single throws if the case is missing or
        ' listed twice.
        Dim lRow As Integer = Enumerable.Range(lCases.Rows.Fixed, lCases.Rows.Count - lCases.Rows.Fixed).Single(Function(r) CStr(lCases(r, "CaseNumber")) = lNumber)
        ' The row is both marked as selected and made the cursor row, as a user's click would, so
        ' handlers that follow either the selection or the current row see the case.
        lCases.Rows(lRow).Selected = True
        lCases.Row = lRow
        Dim lTabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = CType(lMain.Controls.Find("utcMain", True).Single, Infragistics.Win.UltraWinTabControl.UltraTabControl)
        ' The Details tab is picked last, after the case, so it opens on the chosen case.
        lTabs.SelectedTab = lTabs.Tabs("Details")
        Return lMain
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        DataLayer.Dispose()
    End Sub
End Class

''' <summary>
''' Tests of the window's screens and of the business objects behind them. Each test builds its own
''' case through the shared fixture, so the tests do not depend on each other's data.
''' </summary>
Public Class InCourtTests
    Implements IClassFixture(Of InCourtFixture)

    Private ReadOnly _F As InCourtFixture

    Public Sub New(ByVal pFixture As InCourtFixture)
        _F = pFixture
    End Sub

    ''' <summary>
    ''' Searches every descendant of pParent by name. Single throws if no control or more than one
    ''' control has that name, whereas InCourtDetailsTests.Find takes the first match.
    ''' </summary>
    Friend Shared Function Find(Of T As Control)(ByVal pParent As Control, ByVal pName As String) As T
        Return CType(pParent.Controls.Find(pName, True).Single, T)
    End Function

    <Fact>
    Public Sub FineEnteredForAChargeIsSavedOnEveryChargeOfTheCase()
        ' The case gets two charges so the test can show that the fine also reaches the charge
        ' that is not being edited.
        Dim lCase As cCase = _F.NewCase(2)
        Dim lCharges As List(Of cCaseCharge) = lCase.CaseCharges.ToList
        Using lForm As New Form, lDetail As New ucMuniSentencingDetail_Touch
            lForm.Controls.Add(lDetail)
            lForm.Show()
            ' Charges is set before CurrentCharge, so the control already has every charge of the
            ' case when the current one is bound.
            lDetail.Charges = lCharges
            lDetail.CurrentCharge = lCharges(0)
            Dim lFine As TextBox = Find(Of TextBox)(lDetail, "txtFineAmount")
            lFine.Text = "125.50"
            ' WriteValue pushes the text through the binding into the charge at once, without
            ' waiting for focus to leave the box.
            lFine.DataBindings(0).WriteValue()
        End Using
        ' Both charges are read from the database. The second was never the current charge, so its
        ' 125.50 can only come from the control applying the fine to every charge and storing it.
        Assert.Equal(125.5D, _F.Reloaded(lCharges(0)).FineAmount)
        Assert.Equal(125.5D, _F.Reloaded(lCharges(1)).FineAmount)
    End Sub

    <Fact>
    Public Sub FeeIsWaivedThroughTheWaiveEditor()
        ' No charges are needed, because the fee alone drives the waive editor.
        Dim lCase As cCase = _F.NewCase(0)
        ' Putting the case number in the description gives each run its own waive reason.
        Dim lReason As New cWaiveReason(_F.G.Database, _F.G) With {.Description = "Indigent " & lCase.CaseNumber, .Active = True}
        lReason.Save()
        ' Clears the globals' waive-reason entry so that the editor's reason list is read again
        ' and includes the reason just saved.
        _F.G.ClearGlobals("tblWaiveReason")
        Dim lFee As cCaseFee = lCase.CaseFees.CreateNew()
        ' The fee is 80 and assessed, and it is recalculated before the save. With 30 waived
        ' later, 50 is expected to remain outstanding.
        lFee.TotalFee = 80D
        lFee.Assessed = True
        lFee.Recalculate()
        lCase.Save()

        ' The editor is modal: it is filled in and confirmed as soon as it shows.
        Dim lTimer As New Timer With {.Interval = 100}
        ' The tick runs every 100 ms on the UI thread, which keeps pumping messages while the
        ' modal editor is open, so it can find and fill the dialog. Until the editor exists, each
        ' tick does nothing.
        AddHandler lTimer.Tick, Sub()
                                    Dim lEditor As frmCaseFeeWaiveEditor = Application.OpenForms.OfType(Of frmCaseFeeWaiveEditor).FirstOrDefault
                                    If lEditor Is Nothing Then Exit Sub
                                    ' The timer is stopped before the editor is filled, so a later
                                    ' tick cannot fill the same editor again while the click is
                                    ' being handled.
                                    lTimer.Stop()
                                    ' The amount is typed with a dollar sign, as a user would type
                                    ' it, and is expected to be stored as 30.
                                    Find(Of TextBox)(lEditor, "tbAmount").Text = "$30"
                                    Find(Of ComboBox)(lEditor, "cboWaiveReason").SelectedValue = lReason.WaiveReasonID
                                    Find(Of Button)(lEditor, "btnOk").PerformClick()
                                End Sub
        lTimer.Start()
        Using lMain As New frmMain()
            ' The private method is reached by reflection and given the field name WaivedAmount
            ' and the fee. The call returns only after the modal editor closes, which the timer's
            ' click on OK brings about.
            GetType(frmMain).GetMethod("ShowWaiveEditorForCaseFee", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lMain, New Object() {"WaivedAmount", lFee})
        End Using
        lTimer.Dispose()

        Dim lStored As New cCaseFee(_F.G.Database, _F.G)
        Assert.Equal(1, lStored.Load(lFee.CaseFeeID))
        Assert.Equal(30D, lStored.WaivedAmount)
        ' The 80 assessed, less the 30 waived, leaves 50 outstanding in the stored fee.
        Assert.Equal(50D, lStored.AmountOutstanding)
        ' Single also checks that exactly one active waive record was created.
        Dim lWaive As cCaseFeeWaive = lStored.ActiveCaseFeeWaives.Single
        Assert.Equal(lReason.WaiveReasonID, lWaive.WaiveReasonID)
        Assert.Equal(30D, lWaive.WaiveAmount)
    End Sub

    ''' <summary>
    ''' Walks the tree depth first. Each child is tested before its own descendants, and those
    ''' before its later siblings, and the first control of type T is returned. Returns Nothing when
    ''' there is none.
    ''' </summary>
    Private Shared Function FindOfType(Of T As Control)(ByVal pParent As Control) As T
        For Each lChild As Control In pParent.Controls
            If TypeOf lChild Is T Then Return CType(lChild, T)
            Dim lFound As T = FindOfType(Of T)(lChild)
            If lFound IsNot Nothing Then Return lFound
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub WindowOpensOnTheHearingsCaseAndAddsAnEventForIt()
        Dim lCase As cCase = _F.NewCase(1)
        ' A trial two weeks out and separate from the hearing the window opens on, so the new case
        ' event can be told apart from the existing one.
        Dim lNext As New cEvent(_F.G.Database, _F.G) With {.StartDateTime = Date.Today.AddDays(14).AddHours(9), .EventTypeDescription = "TRIAL"}
        lNext.Save()

        ' The hearing's case is listed, and the user picks it.
        Using lMain As frmMain = _F.OpenOnCase(lCase)
            ' The program's handler asks for the hearing and puts the case on it.
            AddHandler lMain.ShowAddCaseEvent, Sub(c) c.ScheduleCaseEvent(lNext).Save()
            ' EventsButton opens the events screen, and its Add button then raises
            ' ShowAddCaseEvent. The handler above schedules the trial and saves the case.
            Find(Of Button)(lMain, "EventsButton").PerformClick()
            Dim lEvents As ucEvents = FindOfType(Of ucEvents)(lMain)
            Find(Of Button)(lEvents, "btnAddEvent").PerformClick()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lEvents, "EventsGrid")
            ' Two data rows are expected: the hearing scheduled by OpenOnCase and the trial added
            ' by the handler.
            Assert.Equal(2, lGrid.Rows.Count - lGrid.Rows.Fixed)
        End Using
        Dim lStored As New cCase(_F.G.Database, _F.G)
        ' The case is reloaded to show that the new case event was stored and not only shown in
        ' the grid.
        Assert.Equal(1, lStored.Load(lCase.CaseID))
        Assert.Contains(lStored.CaseEvents, Function(c) c.EventID = lNext.EventID)
    End Sub

    <Fact>
    Public Sub RevokingClearsTheSentenceWhileReinstatingOnlyDocketsIt()
        Dim lCase As cCase = _F.NewCase(2)
        ' Both charges get the same sentence below. The first is then revoked and the second
        ' reinstated, so each result can be compared with the other.
        Dim lRevoked As cCaseCharge = lCase.CaseCharges.Items(0), lReinstated As cCaseCharge = lCase.CaseCharges.Items(1)
        For Each lCharge As cCaseCharge In lCase.CaseCharges
            lCharge.FineAmount = 200D
            lCharge.ProbationLengthMonths = 6
            lCharge.ProbationLengthCode = "M"
            ' Each charge is saved, so the reloads after ClearSentencing compare against stored
            ' values.
            lCharge.Save()
        Next
        ' With the flags (True, False), the revoked charge's stored fine drops to 0 and its
        ' probation code to empty. With (False, True), the reinstated charge keeps its 6 months of
        ' probation.
        lRevoked.ClearSentencing(True, False, "REVOKED")
        lReinstated.ClearSentencing(False, True, "REINSTATED")
        Assert.Equal(0D, _F.Reloaded(lRevoked).FineAmount)
        Assert.Equal("", _F.Reloaded(lRevoked).ProbationLengthCode)
        Assert.Equal(6, _F.Reloaded(lReinstated).ProbationLengthMonths)
        ' Each of the two calls adds a docket entry whose text begins "SENTENCE RE", a prefix both
        ' entries share, so two are counted on the in-memory case.
        Assert.Equal(2, lCase.CaseDockets.Where(Function(d) d.DocketText.StartsWith("SENTENCE RE")).Count)
    End Sub

    <Fact>
    Public Sub TemplateFillsOnlyEmptyValuesUnlessOverwriting()
        Dim lCase As cCase = _F.NewCase(1)
        Dim lCharge As cCaseCharge = lCase.CaseCharges.Items(0)
        ' The charge already has a fine of 50, while the template carries 300, 40 hours and court
        ' action G, so the test can show which values are kept and which are filled.
        lCharge.FineAmount = 50D
        Dim lTemplate As New cSentenceTemplate(_F.G.Database, _F.G) With {.TemplateName = "T " & lCase.CaseNumber}
        lTemplate.FieldByName("FineAmount") = 300D
        lTemplate.FieldByName("CommunityServiceHours") = 40
        lTemplate.FieldByName("CourtActionTaken") = "G"
        lTemplate.Save()
        ' The template is saved and read back, so ApplyTemplate works from stored values. Load
        ' must report one row.
        Assert.Equal(1, lTemplate.Load(lTemplate.SentenceTemplateID))

        ' With (False, True) the existing fine of 50 stays and the empty community service hours
        ' take 40. The reloads show both results were stored.
        lCharge.ApplyTemplate(lTemplate, False, True)
        Assert.Equal(50D, _F.Reloaded(lCharge).FineAmount)
        Assert.Equal(40, _F.Reloaded(lCharge).CommunityServiceHours)
        ' With (True, False) the template overwrites, so the fine becomes 300. This is checked on
        ' the in-memory charge only.
        lCharge.ApplyTemplate(lTemplate, True, False)
        Assert.Equal(300D, lCharge.FineAmount)
        ' The template's own CourtActionTaken reads back as G after the reload, which shows
        ' FieldByName stored it.
        Assert.Equal("G", lTemplate.CourtActionTaken)
    End Sub

    <Fact>
    Public Sub UndoingTheRecordingPutsBackChangesAndRemovesAdditions()
        Dim lCase As cCase = _F.NewCase(1)
        Dim lCharge As cCaseCharge = lCase.CaseCharges.Items(0)
        ' This 10 is saved before recording starts, so it is the value the undo must bring back.
        lCharge.FineAmount = 10D
        lCharge.Save()
        ' From here on, the case records changes to its objects, so UndoRecordings can reverse
        ' them.
        lCase.StartRecording()
        lCharge.FineAmount = 99D
        lCharge.Save()
        ' While HoldRecordings is True the change of hours is not recorded, so the undo leaves the
        ' 8 stored by the case's Save.
        lCase.HoldRecordings = True
        lCharge.CommunityServiceHours = 8
        lCase.HoldRecordings = False
        ' A charge added while recording. The undo must delete it, so a later Load of its ID
        ' returns 0 rows.
        Dim lAdded As cCaseCharge = lCase.CaseCharges.CreateNew()
        lCase.Save()
        lCase.UndoRecordings()
        Assert.Equal(10D, _F.Reloaded(lCharge).FineAmount)
        Assert.Equal(8, _F.Reloaded(lCharge).CommunityServiceHours)
        Assert.Equal(0, New cCaseCharge(_F.G.Database, _F.G).Load(lAdded.CaseChargeID))
        ' FinalizeRecording ends the recording session, after which IsRecording reads False.
        lCase.FinalizeRecording()
        Assert.False(lCase.IsRecording)
    End Sub

    <Fact>
    Public Sub SentencingTabIsModifiedBySentenceDatesOfTheHearingDayOrToday()
        Dim lCase As cCase = _F.NewCase(1)
        ' The hearing is on 6 May 2024 at 9 a.m. The third argument to IsModified stands for
        ' today.
        Dim lHearing As New cEvent(_F.G.Database, _F.G) With {.StartDateTime = New Date(2024, 5, 6, 9, 0, 0)}
        Dim lTab As New MuniSentencingTab
        ' No charge has a sentence date yet, so the tab is not modified.
        Assert.False(lTab.IsModified(lCase, lHearing, New Date(2024, 5, 7)))
        lCase.CaseCharges.Items(0).SentenceImposedDate = New Date(2024, 5, 6)
        ' A sentence imposed on 6 May falls on the hearing's day, so the tab counts as modified
        ' even though today is 7 May.
        Assert.True(lTab.IsModified(lCase, lHearing, New Date(2024, 5, 7)))
        ' With no hearing, the same 6 May sentence date does not mark the tab, even when 6 May is
        ' passed as today.
        Assert.False(lTab.IsModified(lCase, Nothing, New Date(2024, 5, 6)))
    End Sub

    <Fact>
    Public Sub ClearingAPresentTimeStoresTheDefendantAsNotPresent()
        Dim lCase As cCase = _F.NewCase(0)
        Dim lHearing As New cEvent(_F.G.Database, _F.G) With {.StartDateTime = Date.Today.AddHours(9)}
        lHearing.Save()
        Dim lCaseEvent As cCaseEvent = lCase.ScheduleCaseEvent(lHearing)
        ' The defendant is recorded as present five minutes after the 9 a.m. start, so there is a
        ' time to clear.
        lCaseEvent.DefendantPresentDate = Date.Today.AddHours(9).AddMinutes(5)
        lCaseEvent.Present = True
        lCase.Save()
        Using lForm As New frmEditPresentTimes(lCaseEvent)
            lForm.Show()
            ' btnDefClear empties the defendant's time, and OK stores the case event, so the
            ' reload shows the cleared values.
            Find(Of Button)(lForm, "btnDefClear").PerformClick()
            Find(Of Button)(lForm, "btnOK").PerformClick()
        End Using
        Dim lStored As New cCaseEvent(_F.G.Database, _F.G)
        Assert.Equal(1, lStored.Load(lCaseEvent.CaseEventID))
        ' A cleared time reads back as Date.MinValue, and Present as False.
        Assert.Equal(Date.MinValue, lStored.DefendantPresentDate)
        Assert.False(lStored.Present)
    End Sub

    <Fact>
    Public Sub DateTypedForTheCaseEventKeepsItsTime()
        Dim lCase As cCase = _F.NewCase(0)
        Dim lHearing As New cEvent(_F.G.Database, _F.G) With {.StartDateTime = Date.Today.AddHours(9)}
        lHearing.Save()
        Dim lCaseEvent As cCaseEvent = lCase.ScheduleCaseEvent(lHearing)
        lCase.Save()
        ' ucEvent_Touch is built with Nothing as its constructor argument and hosted on a plain
        ' form.
        Using lForm As New Form, lEvent As New ucEvent_Touch(Nothing)
            lForm.Controls.Add(lEvent)
            lForm.Show()
            ' Scheduling onto the 9 a.m. hearing gives the case event the time that the typed date
            ' has to keep.
            lEvent.CaseEvent = lCaseEvent
            Dim lDate As TextBox = Find(Of TextBox)(lEvent, "txtCaseStartDateTime")
            lDate.Text = "03/07/2024"
            ' OnValidating is protected, so it is invoked by reflection to raise the box's
            ' Validating handlers, as leaving the box would.
            GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lDate, {New System.ComponentModel.CancelEventArgs})
            ' The box's converter carries the date to the case event.
            Dim lConverter As FENRIZA_Date_String_Converter_WithTimeEditor = CType(GetType(ucEvent_Touch).GetField("CaseStartDateTimeConverter", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lEvent), FENRIZA_Date_String_Converter_WithTimeEditor)
            ' WriteValue pushes the converter's date into the case event. "03/07/2024" is expected
            ' to read as 7 March, and the time stays at the hearing's 9 a.m.
            lConverter.DataBindings(0).WriteValue()
        End Using
        Assert.Equal(New Date(2024, 3, 7, 9, 0, 0), lCaseEvent.CaseStartDateTime)
    End Sub

End Class

' The Details tabs worked on a hearing's case as frmMain opens them.
Public Class InCourtDetailsTests
    Implements IClassFixture(Of InCourtFixture)

    Private ReadOnly _F As InCourtFixture

    Public Sub New(ByVal pFixture As InCourtFixture)
        _F = pFixture
    End Sub

    ''' <summary>
    ''' Takes the first control that Controls.Find returns for the name, so names used by more than
    ''' one control do not throw. A name with no match still throws.
    ''' </summary>
    Friend Shared Function Find(Of T As Control)(ByVal pParent As Control, ByVal pName As String) As T
        Return CType(pParent.Controls.Find(pName, True).First, T)
    End Function

    ''' <summary>The window on a new hearing's case with one charge (and an assessed fee), its Details tab picked.</summary>
    Private Function OpenOnNewCase(ByRef pCase As cCase, Optional ByVal pFee As Decimal = 0D) As frmMain
        ' The new case is handed back through ByRef, because the caller reloads its charges after
        ' the window has been disposed.
        pCase = _F.NewCase(1)
        ' A fee of 0 or less adds no fee, so the case has just its one charge.
        If pFee > 0D Then
            Dim lFee As cCaseFee = pCase.CaseFees.CreateNew()
            ' The fee is created and recalculated but not saved here. It is stored by the case
            ' Save in OpenOnCase.
            lFee.FeeID = 1
            lFee.TotalFee = pFee
            lFee.Assessed = True
            lFee.Recalculate()
        End If
        Return _F.OpenOnCase(pCase)
    End Function

    <Fact>
    Public Sub SentencingTermIsKeyedInYearsMonthsAndDays()
        Dim lCase As cCase = Nothing
        Using lMain As frmMain = OpenOnNewCase(lCase)
            Find(Of Button)(lMain, "SentencingButton").PerformClick()
            Dim lSentencing As Infragistics.Win.UltraWinTabControl.UltraTabControl = Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(lMain, "utcSentencing")
            ' The Community Control tab is picked, and DoEvents lets its panel be created before
            ' its buttons are looked up.
            lSentencing.SelectedTab = lSentencing.Tabs("Community Control")
            Application.DoEvents()
            Dim lPanel As Control = Find(Of Control)(lMain, "CommunityControl")
            ' Keying 5 and then Months enters a five-month term, which must be stored as
            ' CommunityControlMonths of 5 on the charge.
            Find(Of Button)(lPanel, "btn_5").PerformClick()
            Find(Of Button)(lPanel, "btn_Months").PerformClick()
        End Using
        ' Read back after the window is disposed, to show the term was saved and not only shown.
        Assert.Equal(5, _F.Reloaded(lCase.CaseCharges.Items(0)).CommunityControlMonths)
    End Sub

    <Fact>
    Public Sub DispositionSetsTheChargesStatuteAndStatusAndIsStored()
        Dim lCase As cCase = _F.NewCase(1)
        ' Statute 1 is given as the charge's initial statute, and the disposition is expected to
        ' copy it into CourtStatuteID.
        lCase.CaseCharges.Items(0).InitialStatuteID = 1
        lCase.Save()
        Using lMain As frmMain = _F.OpenOnCase(lCase)
            Find(Of Button)(lMain, "SentencingButton").PerformClick()
            Application.DoEvents()
            ' The lookup for code ADJ in CourtActionTaken, which is the value a user would pick as
            ' the disposition.
            Dim lGuilty As cLookup = _F.G.Lookups.GetByCode("ADJ", "CourtActionTaken")
            ' Disposition_Changed is private, so it is invoked by reflection with the lookup as
            ' sender, as picking from the list would do.
            GetType(frmMain).GetMethod("Disposition_Changed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lMain, {lGuilty, EventArgs.Empty})
        End Using
        Dim lStored As cCaseCharge = _F.Reloaded(lCase.CaseCharges.Items(0))
        ' Expects court action ADJ, court statute 1 copied from the initial statute, and charge
        ' status S, all read back from the database.
        Assert.Equal({"ADJ", "1", "S"}, {lStored.CourtActionTaken, CStr(lStored.CourtStatuteID), lStored.CourtChargeStatus})
    End Sub

    <Fact>
    Public Sub FeesWaivedPaidAndOutstandingStandUnderTheAssessedBox()
        Dim lCase As cCase = Nothing
        ' The case gets a fee of 80, so the fee screen has an assessed amount and its related
        ' buttons to lay out.
        Using lMain As frmMain = OpenOnNewCase(lCase, 80D)
            Find(Of Button)(lMain, "FeesButton").PerformClick()
            Application.DoEvents()
            Dim lAssessed As Control = Find(Of Control)(lMain, "btnAssessed")
            ' Each of the three buttons must share the Assessed button's left edge and width, so
            ' they stand in a column under it.
            For Each lName As String In {"btnWaived", "btnPaid", "btnOutstanding"}
                Dim lButton As Control = Find(Of Control)(lMain, lName)
                Assert.Equal(lAssessed.Left, lButton.Left)
                Assert.Equal(lAssessed.Width, lButton.Width)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ComplianceNamesItsChargeByTheChargesStatute()
        Dim lCase As cCase = _F.NewCase(1)
        Dim lCharge As cCaseCharge = lCase.CaseCharges.Items(0)
        ' A charge in phase P with prosecutor statute 1. The compliance grid is expected to name
        ' the charge by this statute.
        lCharge.ChargePhase = "P"
        lCharge.ProsecutorStatuteID = 1
        lCharge.Save()
        Dim lCompliance As cCaseCompliance = lCase.CaseCompliances.CreateNew()
        lCompliance.ComplianceType = "CS"
        ' The compliance is linked to the charge by ID, which is why the charge is saved first.
        lCompliance.CaseChargeID = lCharge.CaseChargeID
        lCase.Save()
        Using lMain As frmMain = _F.OpenOnCase(lCase)
            Find(Of Button)(lMain, "CompliancesButton").PerformClick()
            Application.DoEvents()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lMain, "fgCompliance")
            ' Every cell of every data row is turned into text, so the label can be found whatever
            ' column it is in.
            Dim lTexts As List(Of String) = (From r In Enumerable.Range(lGrid.Rows.Fixed, lGrid.Rows.Count - lGrid.Rows.Fixed)
                                             From c In Enumerable.Range(0, lGrid.Cols.Count) Select CStr(lGrid(r, c))).ToList
            ' The label is the charge's count from NewCase, then ". ", then the statute's
            ' description.
            Assert.Contains("1. " & lCharge.ProsecutorStatute.StatuteDescription, lTexts)
        End Using
    End Sub

    <Fact>
    Public Sub CancellingThePleaKeepsTheChargesPlea()
        Dim lCase As cCase = _F.NewCase(1)
        ' A stored plea of NG, which must be left unchanged when the picker is cancelled.
        lCase.CaseCharges.Items(0).CourtFinalPlea = "NG"
        lCase.Save()
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lPicker As Form = Application.OpenForms.OfType(Of FENRIZA.Court.CourtControls.frmPopLookups).FirstOrDefault
                                    If lPicker Is Nothing Then Exit Sub
                                    lTimer.Stop()
                                    ' Closing the picker without a choice is the cancel, and the
                                    ' timer was stopped first so only one picker is closed.
                                    lPicker.Close()
                                End Sub
        Using lMain As frmMain = _F.OpenOnCase(lCase)
            Find(Of Button)(lMain, "SentencingButton").PerformClick()
            Application.DoEvents()
            ' The timer is started only after the window is open, so its ticks look for the picker
            ' opened by btnPlea.
            lTimer.Start()
            Find(Of Button)(lMain, "btnPlea").PerformClick()
        End Using
        lTimer.Dispose()
        ' The stored plea is still NG after the picker was closed without a choice.
        Assert.Equal("NG", _F.Reloaded(lCase.CaseCharges.Items(0)).CourtFinalPlea)
    End Sub

End Class

' Edits on the Details tabs and their dialogs, kept as the user leaves them.
Public Class InCourtEditsTests
    Implements IClassFixture(Of InCourtFixture)

    Private ReadOnly _F As InCourtFixture

    Public Sub New(ByVal pFixture As InCourtFixture)
        _F = pFixture
    End Sub

    <Fact>
    Public Sub NoteTextEditedIsSavedWhenAnotherNoteIsPicked()
        Dim lCase As cCase = _F.NewCase(0)
        ' This note is dated today, so it is newest and shown first. The other note is dated
        ' yesterday.
        Dim lEdited As cCaseNote = lCase.CaseNotes.CreateNew()
        lEdited.NoteText = "FIRST"
        lEdited.NoteDate = Date.Today
        Dim lOther As cCaseNote = lCase.CaseNotes.CreateNew()
        lOther.NoteText = "SECOND"
        lOther.NoteDate = Date.Today.AddDays(-1)
        lCase.Save()
        Using lForm As New frmCaseNotes
            lForm.CaseNotes = lCase.CaseNotes.GetViewableNotesAsList()
            lForm.Show()
            ' The newest note is shown first; the user edits it and picks the older one.
            InCourtDetailsTests.Find(Of TextBox)(lForm, "txtNoteText").Text = "FIRST, EDITED"
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = InCourtDetailsTests.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lForm, "fgNotes")
            ' Moving the grid's cursor to the second data row, the older note, is what must save
            ' the edit made to the first note.
            lGrid.Row = lGrid.Rows.Fixed + 1
        End Using
        Dim lStored As New cCaseNote(_F.G.Database, _F.G)
        ' No explicit save is made, so the stored text can only come from the form saving when the
        ' row changed.
        Assert.Equal(1, lStored.Load(lEdited.CaseNoteID))
        Assert.Equal("FIRST, EDITED", lStored.NoteText)
    End Sub

    <Fact>
    Public Sub FeeListSelectingTheLastPicksTheLastFee()
        Dim lCase As cCase = _F.NewCase(0)
        For Each lFeeID As Integer In {1, 2}
            Dim lFee As cCaseFee = lCase.CaseFees.CreateNew()
            lFee.FeeID = lFeeID
            ' Fee 1 totals 20 and fee 2 totals 40.
            lFee.TotalFee = 20D * lFeeID
            lFee.Assessed = True
        Next
        lCase.Save()
        Using lForm As New Form, lFees As New ucCaseFees(lCase.CaseFees)
            lFees.Dock = DockStyle.Fill
            lForm.Controls.Add(lFees)
            lForm.Show()
            ' As the window does once the user has added fees.
            lFees.SelectLast = True
            ' Assigning CaseFees while SelectLast is True makes the control select the last fee.
            ' The flag is then reset, as the window does.
            lFees.CaseFees = lCase.CaseFees
            lFees.SelectLast = False
            ' Assert.Same checks that the selected fee is the very object last in the collection,
            ' not just an equal one.
            Assert.Same(lCase.CaseFees.Last, lFees.CaseFee)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAMotionShowsTheMotionLeftInTheEditors()
        Dim lCase As cCase = _F.NewCase(0)
        ' Two motions whose comments tell them apart in the grid. One is removed and the other
        ' must be shown afterwards.
        For Each lComment As String In {"DROPPED", "KEPT"}
            Dim lMotion As cCaseMotion = lCase.CaseMotions.CreateNew()
            lMotion.MotionTypeID = 1
            lMotion.Comment = lComment
        Next
        lCase.Save()
        Using lMain As frmMain = _F.OpenOnCase(lCase)
            InCourtDetailsTests.Find(Of Button)(lMain, "MotionsButton").PerformClick()
            Application.DoEvents()
            Dim lGrid As C1.Win.C1FlexGrid.C1FlexGrid = InCourtDetailsTests.Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(lMain, "fgMotions")
            ' Finds the data row of the motion to remove by its Comment cell. Single fails if the
            ' motion is missing or listed twice.
            Dim lRow As Integer = Enumerable.Range(lGrid.Rows.Fixed, lGrid.Rows.Count - lGrid.Rows.Fixed).Single(Function(r) CStr(lGrid(r, "Comment")) = "DROPPED")
            lGrid.Row = lRow
            InCourtDetailsTests.Find(Of Button)(lMain, "RemoveButton").PerformClick()
            ' The row now selected is the motion left, and the editors show it.
            Assert.Equal("KEPT", CStr(lGrid(lGrid.Row, "Comment")))
            ' The Comment editor has to follow the new current row, not keep the removed motion's
            ' text.
            Assert.Equal("KEPT", InCourtDetailsTests.Find(Of TextBox)(lMain, "CommentTextBox").Text)
        End Using
    End Sub

End Class

' The pick buttons of the process action and sentence status screens, and the grid search, as a user works them.
Public Class InCourtPickAndSearchTests
    Implements IClassFixture(Of InCourtFixture)

    Private ReadOnly _F As InCourtFixture

    Public Sub New(ByVal pFixture As InCourtFixture)
        _F = pFixture
    End Sub

    <Fact>
    Public Sub PickingAnotherCaseForASentenceStatusShowsItAndReleasesTheFirst()
        Dim lFirst As cCase = _F.NewCase(1), lOther As cCase = _F.NewCase(1)
        ' A sentence status on the first case's charge, not saved, whose case fields point at the
        ' first case.
        Dim lStatus As cCaseChargeSentenceStatus = lFirst.CaseCharges.Items(0).CaseChargeSentenceStatuses.CreateNew()
        lStatus.CaseID = lFirst.CaseID
        lStatus.CaseNumber = lFirst.CaseNumber
        Using lForm As New frmSentenceStatus
            ' The handler answers the case search by adding the other case's ID to the ByRef list,
            ' as if the user had picked that case.
            AddHandler lForm.ShowSearchCase, Sub(p As Integer, ByRef r As List(Of Integer)) r.Add(lOther.CaseID)
            lForm.CaseChargeSentenceStatus = lStatus
            lForm.Show()
            Dim lCaseButton As Button = InCourtTests.Find(Of Button)(lForm, "btnCaseNumber")
            ' The click raises ShowSearchCase, and the button then shows the picked case's number.
            lCaseButton.PerformClick()
            Assert.Equal(lOther.CaseNumber, lCaseButton.Text)
        End Using
        ' Once the form is disposed, neither the replaced case nor the picked one is still
        ' referenced in the globals.
        Assert.False(_F.G.CaseIsReferenced(lFirst.CaseID))
        Assert.False(_F.G.CaseIsReferenced(lOther.CaseID))
    End Sub

    <Fact>
    Public Sub RequestedByPickerOpensForAPartyNotOnTheCase()
        Dim lCase As cCase = _F.NewCase(1)
        Dim lParty As New cParty(_F.G.Database, _F.G)
        With lParty.PartyNames.CreateNew()
            ' The name type is stored as the string form of the Person enum value.
            .LastOrBusinessName = "REQUESTER" : .FirstName = "ANN" : .PartyNameType = CStr(cPartyName.enumPartyNameType.Person)
        End With
        lParty.Save()
        Dim lAction As cCaseProcessAction = lCase.CaseProcessActions.CreateNew()
        ' The party is not on the case. Only the process action refers to it.
        lAction.RequestedByPartyID = lParty.PartyID
        ' The picker is modal: it is cancelled as soon as it shows, keeping the current choice.
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lPicker As FENRIZA.Court.CourtControls.frmPopLookups = Application.OpenForms.OfType(Of FENRIZA.Court.CourtControls.frmPopLookups).FirstOrDefault
                                    If lPicker Is Nothing Then Exit Sub
                                    lTimer.Stop()
                                    ' Setting DialogResult on a modal form closes it. The cancel
                                    ' must leave RequestedByPartyID as it was.
                                    lPicker.DialogResult = DialogResult.Cancel
                                End Sub
        lTimer.Start()
        Using lForm As New Form, lScreen As New ucProcessAction_Touch
            lForm.Controls.Add(lScreen)
            lForm.Show()
            lScreen.ProcessAction = lAction
            InCourtTests.Find(Of Button)(lScreen, "btnRequestedByPartyID").PerformClick()
        End Using
        lTimer.Dispose()
        Assert.Equal(lParty.PartyID, lAction.RequestedByPartyID)
    End Sub

    <Fact>
    Public Sub NextAfterNewSearchTextShowsTheFirstMatch()
        Using lForm As New Form, lGrid As New C1.Win.C1FlexGrid.C1FlexGrid, lSearch As New ucSearchGrid
            ' Two columns, searched in column 1. With one fixed row, five rows leave rows 1 to 4
            ' for data.
            lGrid.Cols.Count = 2
            lGrid.Cols(1).Caption = "Name"
            lGrid.Rows.Count = 5
            ' Pairs each text with its row: apple 1, pear one 2, apple two 3, pear two 4.
            For Each lCell In {"apple", "pear one", "apple two", "pear two"}.Select(Function(s, i) New With {s, .r = i + 1})
                lGrid(lCell.r, 1) = lCell.s
            Next
            lGrid.Dock = DockStyle.Fill
            lSearch.Dock = DockStyle.Top
            lForm.Controls.Add(lGrid)
            lForm.Controls.Add(lSearch)
            lForm.Show()
            lSearch.fg = lGrid
            Dim lText As TextBox = InCourtTests.Find(Of TextBox)(lSearch, "txtSearch"), lNext As Button = InCourtTests.Find(Of Button)(lSearch, "btnNext")
            ' A first search, left for the grid, brings up NEXT.
            lText.Focus()
            lText.Text = "apple"
            ' Moving focus from the box to the grid is what runs the first search, for apple.
            lGrid.Focus()
            Application.DoEvents()
            ' New text, then NEXT clicked instead of Enter.
            lText.Focus()
            lText.Text = "pear"
            lNext.Focus()
            ' Clicking NEXT after new text must search for it from the top, so the cursor lands on
            ' row 2, "pear one", and not past it. The next click moves on to row 4.
            lNext.PerformClick()
            Assert.Equal(2, lGrid.Row)
            lNext.PerformClick()
            Assert.Equal(4, lGrid.Row)
        End Using
    End Sub

End Class
