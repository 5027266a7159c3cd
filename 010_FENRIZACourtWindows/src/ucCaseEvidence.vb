' Edits one exhibit record of a case (cCaseEvidence) and the evidence record (cEvidence) it points
' to. Setting CaseEvidence saves the previous objects, moves the event handlers to the new
' exhibit, rebinds the evidence, fills the drop-downs and selects their values through
' SetupDisplay. Edits made in combos and text boxes are written back to the business objects. The
' _loading and _changingClassObject flags keep value changes made by code from being written back.
' Evidence property changes are copied to the same evidence in other open cases through
' RefreshOtherCases, and changes to the parent case's parties and events rebuild the matching
' drop-downs.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class ucCaseEvidence
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    ''' <summary>
    ''' Raised from HandleEvidenceChanged after the exhibit has switched to another evidence record,
    ''' with this control as sender.
    ''' </summary>
    Public Event EvidenceChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' The sender passed is the bound exhibit, not this control.
    ''' </summary>
    Public Event EvidenceTypeChanged(ByVal sender As Object, ByVal e As EventArgs)


    ''' <summary>
    ''' Declared WithEvents, so the _evidence_* handlers always follow whichever evidence object is
    ''' assigned here, and an object that is replaced stops raising into them.
    ''' </summary>
    Private WithEvents _evidence As cEvidence = Nothing  'the main Evidence object

    ''' <summary>
    ''' True while the CaseEvidence setter runs. The selection and validation handlers check it, so
    ''' values that the setter places in controls are not written back into the objects.
    ''' </summary>
    Private _changingClassObject As Boolean = False
    ''' <summary>
    ''' True while drop-downs are rebuilt or SetupDisplay selects values, with the same purpose as
    ''' _changingClassObject. It is a plain flag, not a counter: each method that sets it clears it
    ''' in its own Finally.
    ''' </summary>
    Private _loading As Boolean = False
    Private _searching As Boolean = False
    ''' <summary>
    ''' Set by SetupDisplay when the event combo has no data source yet, so LoadComboBoxes reruns
    ''' SetupDisplay once the lists exist.
    ''' </summary>
    Private _callsetupdisplayonload As Boolean = False
    Private _comboboxesloaded As Boolean = False

    ''' <summary>
    ''' IDs of every case that references the current evidence, cached for RefreshOtherCases.
    ''' </summary>
    Private _caseIDs As New List(Of Integer)
    ''' <summary>
    ''' Time of the last cache fill, taken from the database clock. The Evidence setter resets it to
    ''' MinValue so the next refresh reloads the list for the new evidence.
    ''' </summary>
    Private _lastTimeRefreshedCaseIDS As DateTime = DateTime.MinValue

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The security list depends only on the global rights, so it is built once here and not
        ' rebuilt when the bound exhibit changes.
        InitializeSecurityCombo()
    End Sub



    Public Sub New(ByVal pCaseEvidence As cCaseEvidence, ByVal pcase As cCase)
        ' Hands the exhibit to the base class through ToBaseItem.
        MyBase.New(pCaseEvidence.ToBaseItem)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeSecurityCombo()

    End Sub

    ''' <summary>
    ''' Runs when the base class reports that its object has finished loading. Index -1 leaves the
    ''' type combo blank when there is no evidence or its type ID is 0 or less.
    ''' </summary>
    Private Sub ClassObject_ClassLoadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClassLoadComplete

        If Evidence IsNot Nothing AndAlso Evidence.EvidenceTypeID > 0 Then
            Me.cboEvidenceTypeID.SelectedValue = Evidence.EvidenceTypeID
        Else
            Me.cboEvidenceTypeID.SelectedIndex = -1
        End If
        SetEvidenceFields()

    End Sub

    ''' <summary>
    ''' Attached to the exhibit's EvidenceChanged in the CaseEvidence setter. Rebinds through the
    ''' Evidence setter, which saves the outgoing evidence if it has an ID, then copies the new
    ''' evidence's description and comment onto the exhibit so the two match.
    ''' </summary>
    Private Sub HandleEvidenceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CaseEvidence IsNot Nothing Then
            Me.Evidence = Me.CaseEvidence.Evidence
            RaiseEvent EvidenceChanged(Me, EventArgs.Empty)
            If CaseEvidence.Evidence IsNot Nothing Then
                CaseEvidence.Description = Me.Evidence.Description
                CaseEvidence.Comment = Me.Evidence.Comment
            End If

        End If
    End Sub
    ''' <summary>
    ''' Attached in the CaseEvidence setter; reselects the combos when the exhibit's submitting
    ''' party changes.
    ''' </summary>
    Private Sub HandleCasePartyIDChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CaseEvidence IsNot Nothing Then
            SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Once the evidence has a positive ID, writes it onto the exhibit so the link points at the
    ''' stored record. IDs of 0 or less are ignored.
    ''' </summary>
    Private Sub _evidence_EvidenceIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _evidence.EvidenceIDChanged
        If Me.Evidence IsNot Nothing AndAlso Me.Evidence.EvidenceID > 0 Then
            Me.CaseEvidence.EvidenceID = Me.Evidence.EvidenceID
        End If
    End Sub

    Private Sub _evidence_EvidenceTypeIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _evidence.EvidenceTypeIDChanged
        RaiseEvent EvidenceTypeChanged(Me.CaseEvidence, e)
    End Sub

    ''' <summary>
    ''' The first Select mirrors comment and description onto the exhibit. The second copies the
    ''' changed field to other open cases and redraws the fields. Description and Comment appear in
    ''' both, so they are mirrored first and then copied. A change of SubmitByCasePartyID only
    ''' reruns SetupDisplay.
    ''' </summary>
    Private Sub _evidence_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _evidence.PropertyChanged

        Select Case e.PropertyName
            'these should be in sync, you should able to change one without the other
            'and they should not prevent an update to the other
            Case "Comment"
                CaseEvidence.Comment = Me.Evidence.Comment
            Case "Description"
                CaseEvidence.Description = Me.Evidence.Description
        End Select
        Select Case e.PropertyName
            Case "ReleaseDate", "Hold", "EvidenceTypeID", "Description", "Comment", "Biohazard", "EvidenceSecurity" 'refresh the other evidence records here
                RefreshOtherCases(e.PropertyName)
                SetEvidenceFields()
            Case "SubmitByCasePartyID"
                SetupDisplay()
        End Select


    End Sub

    ''' <summary>
    ''' Copies one named field from this evidence to the same evidence held by exhibits in other
    ''' open cases. On each target, RefreshOtherCases is switched off while the value is written, so
    ''' that target does not copy the change onward again. It is switched back on in Finally even if
    ''' the write throws.
    ''' </summary>
    Private Sub RefreshOtherCases(ByVal fieldname As String)
        If _evidence IsNot Nothing AndAlso _evidence.RefreshOtherCases Then
            Dim currenttime As DateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
            ' Cache age check. For example, a last fill at 10:00:00 and a current time of 10:00:04
            ' gives 4, so the cached list is reused; at 10:00:06 the list is reloaded. The
            ' MinValue reset always forces a reload, and Math.Abs also reloads when the clock
            ' moves back by more than 5 seconds.
            If Math.Abs(DateDiff(DateInterval.Second, _lastTimeRefreshedCaseIDS, currenttime)) > 5 Then
                _caseIDs = cEvidence.GetCaseIDs(_evidence.EvidenceID)
                _lastTimeRefreshedCaseIDS = currenttime
            End If
            Dim cCase As cCase = Nothing
            For Each caseid As Integer In _caseIDs
                ' Skips this exhibit's own case and any case that is not currently open; cases
                ' that are not open are not touched.
                If caseid <> CaseEvidence.CaseID AndAlso CourtGlobal.Globals.OpenCases.Contains(caseid) Then
                    Try
                        ' Each case opened here is closed in the Finally below with
                        ' CloseGlobalCase, passing False.
                        cCase = CourtGlobal.Globals.OpenGlobalCase(CInt(caseid))
                        If cCase IsNot Nothing Then
                            For Each otherCaseEvidence As cCaseEvidence In cCase.CaseEvidences
                                ' One case can hold several exhibits for the same evidence, and
                                ' each of them is updated.
                                If otherCaseEvidence.EvidenceID = _evidence.ID Then
                                    Try
                                        otherCaseEvidence.Evidence.RefreshOtherCases = False
                                        otherCaseEvidence.Evidence.FieldByName(fieldname) = _evidence.FieldByName(fieldname)
                                    Finally
                                        otherCaseEvidence.Evidence.RefreshOtherCases = True
                                    End Try
                                End If
                            Next
                        End If
                    Finally
                        If cCase IsNot Nothing Then
                            CourtGlobal.Globals.CloseGlobalCase(cCase, False)
                        End If
                    End Try

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keeps the party and event drop-downs in step with the parent case; _case is assigned in
    ''' SetupDisplay.
    ''' </summary>
    Private Sub _case_ChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.ChildAdded
        If TypeOf e.ItemAdded Is cCaseParty Then
            PopulateCasePartyDropDown()
        ElseIf TypeOf e.ItemAdded Is cCaseEvent Then
            PopulateCaseEventDropDown()
        End If
    End Sub

    ''' <summary>
    ''' Only a change of a party's PartyID or an event's EventID rebuilds a list; other property
    ''' changes are ignored.
    ''' </summary>
    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If TypeOf e.Item Is cCaseParty Then
            If e.PropertyName = "PartyID" Then
                PopulateCasePartyDropDown()
            End If
        ElseIf TypeOf e.Item Is cCaseEvent AndAlso e.PropertyName = "EventID" Then
            PopulateCaseEventDropDown()
        End If
    End Sub

    Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If TypeOf e.ItemRemoved Is cCaseParty Then
            PopulateCasePartyDropDown()
        ElseIf TypeOf e.ItemRemoved Is cCaseEvent Then
            PopulateCaseEventDropDown()
        End If
    End Sub

    ''' <summary>
    ''' A newly saved party or event rebuilds its list only when it already has a positive ID.
    ''' </summary>
    Private Sub _case_NewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is cCaseParty Then
            If TryCast(e.ItemAdded, cCaseParty).PartyID > 0 Then
                PopulateCasePartyDropDown()
            End If
        ElseIf TypeOf e.ItemAdded Is cCaseEvent AndAlso TryCast(e.ItemAdded, cCaseEvent).EventID > 0 Then
            PopulateCaseEventDropDown()
        End If
    End Sub

    ''' <summary>
    ''' Parent case of the bound exhibit, resolved in SetupDisplay from the exhibit's parent
    ''' collection. It is WithEvents so the _case_* handlers follow it.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing

    ''' <summary>
    ''' The getter is a typed view of the base ClassObject and returns Nothing for any other type.
    ''' The setter order matters: detach from and save the old exhibit and its evidence, bind the
    ''' new evidence, switch ClassObject, attach handlers, then fill the controls and combos and
    ''' select their values.
    ''' </summary>
    Public Property CaseEvidence() As cCaseEvidence
        Get
            Return TryCast(ClassObject, cCaseEvidence)
        End Get
        Set(ByVal value As cCaseEvidence)
            Try
                _changingClassObject = True

                If ClassObject IsNot Nothing Then
                    RemoveHandler DirectCast(ClassObject, cCaseEvidence).EvidenceChanged, AddressOf HandleEvidenceChanged
                    RemoveHandler DirectCast(ClassObject, cCaseEvidence).SubmitByCasePartyIDChanged, AddressOf HandleCasePartyIDChanged
                    ' Saves before switching so that pending edits on the previous exhibit and its
                    ' evidence are kept.
                    ClassObject.Save()
                    If Me.Evidence IsNot Nothing Then Me.Evidence.Save()

                End If

                If value IsNot Nothing Then
                    ' The Evidence setter runs before ClassObject changes, so during it
                    ' CaseEvidence still returns the old exhibit.
                    Me.Evidence = value.Evidence
                Else
                    Me.Evidence = Nothing
                End If

                ClassObject = value

                If ClassObject IsNot Nothing Then
                    AddHandler DirectCast(ClassObject, cCaseEvidence).EvidenceChanged, AddressOf HandleEvidenceChanged
                    AddHandler DirectCast(ClassObject, cCaseEvidence).SubmitByCasePartyIDChanged, AddressOf HandleCasePartyIDChanged
                End If

                ' Fills the bound controls first; LoadComboBoxes and SetupDisplay then build the
                ' lists and select values in them.
                Me.PopulateControl(Me)

                Call LoadComboBoxes()


                Call SetupDisplay()

                ' Visibility follows the user's view right on this exhibit, and Enabled follows
                ' the update right on "Evidence".
                Visible = (Me.CaseEvidence IsNot Nothing AndAlso Me.CaseEvidence.CurrentUserCanView)
                Enabled = CourtGlobal.CurrentUser.Rights.CanUpdate("Evidence")
            Finally
                _changingClassObject = False
            End Try

        End Set
    End Property

    ''' <summary>
    ''' The setter saves the outgoing evidence only when its ID is positive, so a record with ID 0
    ''' is not saved here. It then swaps the WithEvents field, clears the case-ID cache time, and
    ''' refreshes the fields, toolbar and class assigner.
    ''' </summary>
    Public Property Evidence() As cEvidence
        Get
            Return _evidence
        End Get
        Set(ByVal value As cEvidence)
            If _evidence IsNot Nothing AndAlso _evidence.EvidenceID > 0 Then
                _evidence.Save()
            End If
            _evidence = value
            _lastTimeRefreshedCaseIDS = DateTime.MinValue
            Call SetEvidenceFields()
            Call SetToolsVisible()
            FenrizaClassAssigner1.ReloadAll()
        End Set
    End Property

    ''' <summary>
    ''' Builds the security list: a blank item valued 0 first, then one item for each right whose
    ''' name contains "evidencesecurity", ordered by name, with the cRight itself as the value. When
    ''' only the blank item is present (count 1), the label and combo are hidden.
    ''' </summary>
    Private Sub InitializeSecurityCombo()
        Dim EvidenceSecur As List(Of cComboItem) = New List(Of cComboItem)
        Dim CurrentEvSecur As cComboItem = Nothing
        CurrentEvSecur = New cComboItem("", 0)
        EvidenceSecur.Add(CurrentEvSecur)
        ' Sort is called on the global rights collection itself, not on a copy made here.
        CourtGlobal.Globals.Rights.Sort("RightName ASC")
        For Each vRight As cRight In CourtGlobal.Globals.Rights
            If vRight.RightName.Contains("evidencesecurity") Then
                CurrentEvSecur = New cComboItem(vRight.RightDescription, vRight)
                EvidenceSecur.Add(CurrentEvSecur)
            End If
        Next
        If EvidenceSecur.Count > 0 Then
            With cboEvidenceSecurity
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = EvidenceSecur
            End With
            lblEvidenceSecurity.Visible = (EvidenceSecur.Count > 1)
            cboEvidenceSecurity.Visible = (EvidenceSecur.Count > 1)
        Else
            lblEvidenceSecurity.Visible = False
            cboEvidenceSecurity.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Writes the current evidence onto the edit controls, or resets them when there is none. The
    ''' storage location comes from the first storage item only. When that item is checked out, its
    ''' current location is shown and the location button is disabled. Otherwise its home location
    ''' is shown and the button is enabled.
    ''' </summary>
    Private Sub SetEvidenceFields()
        If _evidence IsNot Nothing Then
            With Me._evidence
                Me.lblEvidenceID.Text = Me._evidence.EvidenceID.ToString
                If _evidence.EvidenceTypeID > 0 Then
                    Me.cboEvidenceTypeID.SelectedValue = _evidence.EvidenceTypeID
                Else
                    Me.cboEvidenceTypeID.SelectedValue = 0
                End If
                If _evidence.EvidenceSecurity > 0 Then
                    ' Maps the stored number back to its right. For example, EvidenceSecurity 3
                    ' selects the right named "evidencesecurity_3", which is one of the cRight
                    ' values added in InitializeSecurityCombo.
                    Me.cboEvidenceSecurity.SelectedValue = CourtGlobal.Globals.Rights.GetByRightName(String.Format("evidencesecurity_{0}", Me._evidence.EvidenceSecurity.ToString))
                Else
                    Me.cboEvidenceSecurity.SelectedItem = Nothing
                End If
                Me.txtDescription.Text = .Description
                Me.txtComments.Text = .Comment
                Me.chkBioHazard.Checked = Me._evidence.Biohazard
                If _evidence.StorageItems.Count() > 0 Then
                    If _evidence.StorageItems.Items(0).IsCheckedOut Then
                        lblCurrentLocation.Text = _evidence.StorageItems.Items(0).CurrentLocation
                        btnSelectLocation.Enabled = False
                    Else
                        lblCurrentLocation.Text = _evidence.StorageItems.Items(0).HomeLocationFull
                        btnSelectLocation.Enabled = True
                    End If
                    Me.lblCurrentLocation.Visible = True
                    Me.btnSelectLocation.Visible = True
                Else
                    Me.lblCurrentLocation.Text = String.Empty
                    Me.lblCurrentLocation.Visible = False
                    Me.btnSelectLocation.Visible = False
                End If
                ' The release date can't be edited while the evidence is on hold, and hold can be
                ' changed only while there is no release date (MinValue). chkHold_CheckedChanged
                ' and pdbReleaseDate_Validated keep these rules current as the user edits.
                Me.pdbReleaseDate.Enabled = Not _evidence.Hold
                Me.chkHold.Enabled = _evidence.ReleaseDate = Date.MinValue

            End With
        Else
            Me.lblEvidenceID.Text = "none"
            Me.cboEvidenceTypeID.SelectedValue = 0
            ' The selection is cleared only when the combo is shown, that is when at least one
            ' security right exists.
            If Me.cboEvidenceSecurity.Visible Then Me.cboEvidenceSecurity.SelectedItem = Nothing
            Me.txtDescription.Text = String.Empty
            Me.txtComments.Text = String.Empty
            Me.chkBioHazard.Checked = False
            Me.chkHold.Checked = False
            Me.pdbReleaseDate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Selects the exhibit's case event and submitting party. If the event combo is not bound yet,
    ''' it only sets _callsetupdisplayonload, and LoadComboBoxes reruns it later. It also redraws
    ''' the toolbar and re-resolves _case from the exhibit's parent collection, which moves the
    ''' _case_* handlers. _loading stays True so the SelectedIndexChanged handlers ignore these
    ''' selections.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _loading = True

            If CaseEvidence IsNot Nothing Then
                If cboCaseEventID.DataSource Is Nothing Then
                    _callsetupdisplayonload = True
                Else
                    If CaseEvidence.GetCaseEvent IsNot Nothing Then
                        Me.cboCaseEventID.SelectedValue = CaseEvidence.GetCaseEvent.CaseEventID
                    Else
                        Me.cboCaseEventID.SelectedIndex = -1
                    End If
                    If CaseEvidence.GetPresenter IsNot Nothing Then
                        Me.cboSubmitByCasePartyID.SelectedValue = CaseEvidence.GetPresenter.CasePartyID
                    Else
                        Me.cboSubmitByCasePartyID.SelectedIndex = -1
                    End If

                End If
                ' The type is selected only once the type list is bound.
                If CaseEvidence IsNot Nothing AndAlso CaseEvidence.Evidence IsNot Nothing AndAlso CaseEvidence.Evidence.EvidenceTypeID > 0 AndAlso cboEvidenceTypeID.DataSource IsNot Nothing Then
                    Me.cboEvidenceTypeID.SelectedValue = CaseEvidence.Evidence.EvidenceTypeID
                End If

                Me.pnlBase.Focus()
            Else
                Me.cboCaseEventID.SelectedIndex = -1
                Me.cboSubmitByCasePartyID.SelectedIndex = -1

            End If

            SetToolsVisible()

            If CaseEvidence IsNot Nothing Then
                If CaseEvidence.ParentCollection IsNot Nothing Then
                    ' When the exhibit has no parent collection, _case keeps its previous value.
                    _case = TryCast(CaseEvidence.ParentCollection.ParentItem, cCase)
                End If
            Else
                _case = Nothing
            End If
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' With evidence, all four tools and the evidence panel are shown. Without it, only New and
    ''' Search are shown, with the empty panel. The search panel is hidden in both cases and only
    ''' the Search tool shows it.
    ''' </summary>
    Private Sub SetToolsVisible()
        If _evidence IsNot Nothing Then
            utmEvidence.Tools("New").SharedProps.Visible = True
            utmEvidence.Tools("Search").SharedProps.Visible = True
            utmEvidence.Tools("None").SharedProps.Visible = True
            utmEvidence.Tools("Delete").SharedProps.Visible = True
            pnlEvidence.Visible = True
            pnlEvidence.BringToFront()
            pnlNoEvidence.Visible = False
        Else
            utmEvidence.Tools("New").SharedProps.Visible = True
            utmEvidence.Tools("Search").SharedProps.Visible = True
            utmEvidence.Tools("None").SharedProps.Visible = False
            utmEvidence.Tools("Delete").SharedProps.Visible = False
            pnlNoEvidence.Visible = True
            pnlNoEvidence.BringToFront()
            pnlEvidence.Visible = False
        End If
        pnlSearch.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the chosen event's ID onto the exhibit, or 0 when no item is selected. Selections
    ''' made by code are filtered out by the flags.
    ''' </summary>
    Private Sub cboCaseEvent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCaseEventID.SelectedIndexChanged
        If Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing Then
            Dim SelectedCaseEventItem As cComboItem = TryCast(Me.cboCaseEventID.SelectedItem, cComboItem)
            If SelectedCaseEventItem IsNot Nothing Then
                CaseEvidence.CaseEventID = CIntFromObj(SelectedCaseEventItem.Value)
            Else
                CaseEvidence.CaseEventID = 0
            End If
            SelectedCaseEventItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the event combo, for the submitting party.
    ''' </summary>
    Private Sub cboCaseParties_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubmitByCasePartyID.SelectedIndexChanged
        If Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing Then
            Dim i As cComboItem = TryCast(Me.cboSubmitByCasePartyID.SelectedItem, cComboItem)
            If i IsNot Nothing Then
                CaseEvidence.SubmitByCasePartyID = CIntFromObj(i.Value)
            Else
                CaseEvidence.SubmitByCasePartyID = 0
            End If
            i = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Turns the chosen right back into a number by taking the text after the first underscore of
    ''' its name, so "evidencesecurity_3" gives 3. The blank item holds 0 instead of a cRight, so
    ''' TryCast returns Nothing and 0 is stored.
    ''' </summary>
    Private Sub cboEvidenceSecurity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEvidenceSecurity.SelectedIndexChanged
        If Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing AndAlso CaseEvidence.Evidence IsNot Nothing Then
            Dim i As cComboItem = TryCast(Me.cboEvidenceSecurity.SelectedItem, cComboItem)
            If i IsNot Nothing Then
                Dim vRight As cRight = TryCast(i.Value, cRight)
                If vRight IsNot Nothing Then
                    CaseEvidence.Evidence.EvidenceSecurity = CInt16FromObj(vRight.RightName.Substring(vRight.RightName.IndexOf("_") + 1))
                Else
                    CaseEvidence.Evidence.EvidenceSecurity = 0
                End If
                vRight = Nothing
            Else
                CaseEvidence.Evidence.EvidenceSecurity = 0
            End If
            i = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shared by the evidence and exhibit description boxes. Whichever box is validated sets both
    ''' the evidence's and the exhibit's description to its text.
    ''' </summary>
    Private Sub txtDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDescription.Validating, txtCEDescription.Validating
        If Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing AndAlso CaseEvidence.Evidence IsNot Nothing Then
            Dim tb As TextBox = TryCast(sender, TextBox)
            If tb IsNot Nothing Then
                CaseEvidence.Evidence.Description = tb.Text
                CaseEvidence.Description = tb.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the description handler, for the comment boxes.
    ''' </summary>
    Private Sub txtComments_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtComments.Validating, txtCEComment.Validating
        If Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing AndAlso CaseEvidence.Evidence IsNot Nothing Then
            Dim tb As TextBox = TryCast(sender, TextBox)
            If tb IsNot Nothing Then
                CaseEvidence.Evidence.Comment = tb.Text
                CaseEvidence.Comment = tb.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Treats the input as scanned swipe text and takes its EvidenceID through the EVIDENCE storage
    ''' item type. It loads that record to confirm it exists, then links the exhibit to it. When
    ''' parsing fails, Return skips the clearing at the end, so the text stays in the box.
    ''' </summary>
    Private Sub txtEvidenceIDInput_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEvidenceIDInput.Validating
        If txtEvidenceIDInput.Text.Length <> 0 Then
            If Not _changingClassObject Then
                Dim XmlRecord As String = CourtGlobal.Globals.StorageItemTypes.GetByApplicationKey("EVIDENCE").GetFieldValueFromSwipe("EvidenceID", txtEvidenceIDInput.Text)
                Dim iEvidenceID As Integer = 0
                If Integer.TryParse(XmlRecord, iEvidenceID) = False Then
                    MessageBox.Show("Could not parse swipe text.", "Could Not Process", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                Dim loadedEvidence As New cEvidence(CourtGlobal.Database, CourtGlobal.Globals)
                ' The temporary object only confirms that the record exists; only its ID is kept
                ' before it is disposed.
                loadedEvidence.Load(iEvidenceID)
                If loadedEvidence.EvidenceID > 0 Then
                    CaseEvidence.EvidenceID = loadedEvidence.EvidenceID
                End If
                loadedEvidence.Dispose()
                loadedEvidence = Nothing
                SetToolsVisible()
            End If
            txtEvidenceIDInput.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Every tool needs a selected exhibit. Except for PrintLabel, every tool also passes a rights
    ''' check before it acts.
    ''' </summary>
    Private Sub utmEvidence_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmEvidence.ToolClick
        If CaseEvidence Is Nothing Then
            MessageBox.Show("Please select a exhibit row!", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Select Case e.Tool.Key
            Case "New"
                If CourtGlobal.CheckRightsCRUD(CaseEvidence.ToBaseItem, "Add Evidence", "Evidence", FENRIZARight.PermissionEnum.Create) Then
                    CaseEvidence.CreateNewEvidenceRecord()
                    Me.Evidence = CaseEvidence.Evidence

                End If
            ' Search only shows the swipe panel; txtEvidenceIDInput_Validating does the lookup.
            Case "Search"
                If CourtGlobal.CheckRightsCRUD(CaseEvidence.ToBaseItem, "Edit Evidence", "Evidence", FENRIZARight.PermissionEnum.Edit) Then
                    Me.pnlSearch.Visible = True
                    Me.txtEvidenceIDInput.Focus()
                End If
            Case "None"
                If CourtGlobal.CheckRightsCRUD(CaseEvidence.ToBaseItem, "Edit Evidence", "Evidence", FENRIZARight.PermissionEnum.Edit) Then
                    CaseEvidence.EvidenceID = 0
                End If
            Case "Delete"
                If CourtGlobal.CheckRightsCRUD(CaseEvidence.ToBaseItem, "Delete Evidence", "Evidence", FENRIZARight.PermissionEnum.Delete) Then
                    ' Delete also requires the override dialog to return OK.
                    Using ov As New frmOverride(CaseEvidence.ToBaseItem, "Delete Evidence")
                        If ov.ShowDialog = DialogResult.OK Then
                            ' The reference is taken before the exhibit's link is cleared, and the
                            ' record is deleted and disposed through it afterwards.
                            Dim deletedEvidence As Business.cEvidence = CaseEvidence.Evidence
                            CaseEvidence.EvidenceID = 0
                            deletedEvidence.Delete(True)
                            deletedEvidence.Dispose()
                        End If
                    End Using
                End If
            Case "PrintLabel"
                PrintEvidenceLabel()
        End Select
    End Sub

    ''' <summary>
    ''' Prints the "EvidenceLabel" query, with its fields filled from the evidence. When the query
    ''' has no printer set (empty Printer), the label goes to "screen" instead.
    ''' </summary>
    Private Sub PrintEvidenceLabel()
        If CaseEvidence Is Nothing Then
            MessageBox.Show("Please select an exhibit item!", "Cannot Print Label", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf CaseEvidence.Evidence Is Nothing Then
            MessageBox.Show("This exhibit does not reference an evidence record!", "Cannot Print Label", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim query As Business.cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("EvidenceLabel")
            If query Is Nothing Then
                MessageBox.Show("The Evidence Label has not yet been configured.  Please contact FENRIZA.", "Cannot Print Label", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                query.LoadQueryFieldsFromItem(CaseEvidence.Evidence.ToBaseItem, "", True)
                If query.Printer.Length > 0 Then
                    Printing.Print(query, "")
                Else
                    Printing.Print(query, "screen")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the evidence, then the exhibit, releases the combo item lists, detaches the exhibit
    ''' handlers and clears the references.
    ''' </summary>
    Private Sub ucCaseEvidence_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If CaseEvidence IsNot Nothing Then
            If Evidence IsNot Nothing Then Evidence.Save()
            CaseEvidence.Save()
        End If
        UnloadControl()
        If ClassObject IsNot Nothing Then
            RemoveHandler DirectCast(ClassObject, cCaseEvidence).EvidenceChanged, AddressOf HandleEvidenceChanged
            RemoveHandler DirectCast(ClassObject, cCaseEvidence).SubmitByCasePartyIDChanged, AddressOf HandleCasePartyIDChanged
        End If
        _case = Nothing

        ClassObject = Nothing
        _evidence = Nothing
    End Sub

    ''' <summary>
    ''' Loads the combos only if the CaseEvidence setter has not already done so; the event combo's
    ''' DataSource is used as the marker.
    ''' </summary>
    Private Sub ucCaseEvidence_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Me.cboCaseEventID.DataSource Is Nothing Then
            Call LoadComboBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the event list from the parent case. The first entry is blank with value Nothing,
    ''' followed by one item per event valued by CaseEventID. Contains skips items that equal one
    ''' already added, by cComboItem's equality. With no exhibit or parent case the combo is left
    ''' unbound, and Finally still clears _loading.
    ''' </summary>
    Private Sub PopulateCaseEventDropDown()
        Try
            Me._loading = True
            UnloadCaseEventDropDown()
            If Me.CaseEvidence Is Nothing Then Exit Sub
            Dim CaseEventDataSource As List(Of cComboItem) = New List(Of cComboItem)
            ' The ?. operator gives Nothing when the exhibit has no parent collection, and the
            ' next line exits in that case.
            Dim cCase As cCase = Me.CaseEvidence.ParentCaseEvidences?.ParentCase
            If cCase Is Nothing Then Exit Sub
            Dim CurrentCaseEvent As cComboItem = Nothing
            CurrentCaseEvent = New cComboItem("", Nothing)
            CaseEventDataSource.Add(CurrentCaseEvent)
            For Each cCaseEvent As cCaseEvent In cCase.CaseEvents
                CurrentCaseEvent = New cComboItem(cCaseEvent.ToString, cCaseEvent.CaseEventID)
                If CaseEventDataSource.Contains(CurrentCaseEvent) = False Then
                    CaseEventDataSource.Add(CurrentCaseEvent)
                End If
            Next
            With Me.cboCaseEventID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = CaseEventDataSource
            End With
        Finally
            Me._loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as PopulateCaseEventDropDown, for the submitting party list, valued by
    ''' CasePartyID.
    ''' </summary>
    Private Sub PopulateCasePartyDropDown()
        Try
            Me._loading = True
            UnloadCasePartyDropDown()
            If Me.CaseEvidence Is Nothing Then Exit Sub
            Dim CasePartiesDataSource As List(Of cComboItem) = New List(Of cComboItem)
            Dim cCase As cCase = Me.CaseEvidence.ParentCaseEvidences?.ParentCase
            If cCase Is Nothing Then Exit Sub
            Dim CurrentCaseParty As cComboItem = Nothing
            CurrentCaseParty = New cComboItem("", Nothing)
            CasePartiesDataSource.Add(CurrentCaseParty)
            For Each cCaseParty As cCaseParty In cCase.CaseParties
                ' Parties of type "JDG" are not offered as submitters.
                If cCaseParty.CasePartyType = "JDG" Then Continue For
                CurrentCaseParty = New cComboItem(cCaseParty.DisplayName, cCaseParty.CasePartyID)
                If CasePartiesDataSource.Contains(CurrentCaseParty) = False Then
                    CasePartiesDataSource.Add(CurrentCaseParty)
                End If

            Next
            With Me.cboSubmitByCasePartyID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = CasePartiesDataSource
            End With
        Finally
            Me._loading = False
        End Try
    End Sub

    ''' <summary>
    ''' The type list always starts with a blank item valued 0, which SetEvidenceFields selects when
    ''' the evidence has no type. The remaining items are ordered by Code and valued by type ID.
    ''' </summary>
    Private Sub PopulateEvidenceTypeDropDown()
        Try
            Me._loading = True
            UnloadEvidenceTypeDropDown()
            If Me.CaseEvidence Is Nothing Then Exit Sub
            Dim EvidenceTypeDataSource As List(Of cComboItem) = New List(Of cComboItem)
            Dim CurrentEvidenceTypeItem As cComboItem = Nothing
            CurrentEvidenceTypeItem = New cComboItem("", 0)
            EvidenceTypeDataSource.Add(CurrentEvidenceTypeItem)
            Call CourtGlobal.Globals.EvidenceTypes.Sort("Code ASC")
            For Each EvidenceType As cEvidenceType In CourtGlobal.Globals.EvidenceTypes
                CurrentEvidenceTypeItem = New cComboItem(EvidenceType.Code, EvidenceType.ID)
                EvidenceTypeDataSource.Add(CurrentEvidenceTypeItem)
            Next
            With Me.cboEvidenceTypeID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = EvidenceTypeDataSource
            End With
        Finally
            Me._loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Lists are built before the pending SetupDisplay runs, so it finds the event combo bound and
    ''' selects values instead of deferring again.
    ''' </summary>
    Private Sub LoadComboBoxes()
        Try
            Me._loading = True

            PopulateCasePartyDropDown()
            PopulateCaseEventDropDown()
            PopulateEvidenceTypeDropDown()
            If _callsetupdisplayonload Then
                _callsetupdisplayonload = False
                SetupDisplay()

            End If
            _comboboxesloaded = True
        Finally
            Me._loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen type on the evidence. A value of 0, or an ID that EvidenceTypes.GetByID
    ''' does not find, stores 0.
    ''' </summary>
    Private Sub cboEvidenceTypeID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEvidenceTypeID.SelectedValueChanged
        If Not _loading AndAlso Not _changingClassObject AndAlso Not _loading AndAlso CaseEvidence IsNot Nothing AndAlso CaseEvidence.Evidence IsNot Nothing Then
            Dim evidencetype As cEvidenceType = Nothing
            If Me.cboEvidenceTypeID.SelectedValue Is Nothing = False AndAlso CIntFromObj(cboEvidenceTypeID.SelectedValue) > 0 Then
                evidencetype = CourtGlobal.Globals.EvidenceTypes.GetByID(CIntFromObj(cboEvidenceTypeID.SelectedValue))
            End If
            If evidencetype IsNot Nothing Then
                CaseEvidence.Evidence.EvidenceTypeID = evidencetype.ID
            Else
                CaseEvidence.Evidence.EvidenceTypeID = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Disposes each item and empties the list before unbinding. The other Unload methods follow
    ''' this same pattern.
    ''' </summary>
    Private Sub UnloadCaseEventDropDown()
        Dim ds As List(Of cComboItem) = TryCast(cboCaseEventID.DataSource, List(Of cComboItem))
        If ds IsNot Nothing Then
            For Each item As cComboItem In ds
                item.Dispose()
            Next
            ds.Clear()
        End If
        cboCaseEventID.DataSource = Nothing
    End Sub

    Private Sub UnloadCasePartyDropDown()
        Dim ds As List(Of cComboItem) = TryCast(cboSubmitByCasePartyID.DataSource, List(Of cComboItem))
        If ds IsNot Nothing Then
            For Each item As cComboItem In ds
                item.Dispose()
            Next
            ds.Clear()
        End If
        cboSubmitByCasePartyID.DataSource = Nothing
    End Sub

    Private Sub UnloadEvidenceTypeDropDown()
        Dim ds As List(Of cComboItem) = TryCast(cboEvidenceTypeID.DataSource, List(Of cComboItem))
        If ds IsNot Nothing Then
            For Each item As cComboItem In ds
                item.Dispose()
            Next
            ds.Clear()
        End If
        cboEvidenceTypeID.DataSource = Nothing
    End Sub
    Private Sub UnloadComboBoxes()
        UnloadCaseEventDropDown()
        UnloadCasePartyDropDown()
        UnloadEvidenceTypeDropDown()
    End Sub

    ''' <summary>
    ''' Same release for the security list. It runs only from UnloadControl at disposal, because the
    ''' list is built once in the constructor.
    ''' </summary>
    Private Sub UnloadEvSecur()
        Dim ev As List(Of cComboItem) = TryCast(Me.cboEvidenceSecurity.DataSource, List(Of cComboItem))
        If ev IsNot Nothing Then
            For Each ecd As cComboItem In ev
                ecd.Dispose()
            Next
            ev.Clear()
        End If
        cboEvidenceSecurity.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Public rebuild of the event list that then reselects the exhibit's event. Unlike
    ''' PopulateCaseEventDropDown, it dereferences the exhibit and its parent collection without
    ''' checking for Nothing.
    ''' </summary>
    Public Sub SetCaseEvents()
        Try
            Me._loading = True
            Dim ds As List(Of cComboItem) = TryCast(cboCaseEventID.DataSource, List(Of cComboItem))
            If ds IsNot Nothing Then
                For Each item As cComboItem In ds
                    item.Dispose()
                Next
                ds.Clear()
            End If

            cboCaseEventID.DataSource = Nothing

            Dim CaseEventDataSource As List(Of cComboItem) = New List(Of cComboItem)
            Dim cCase As cCase = Me.CaseEvidence.ParentCaseEvidences.ParentCase
            Dim CurrentCaseEvent As cComboItem = Nothing
            CurrentCaseEvent = New cComboItem("", Nothing)
            CaseEventDataSource.Add(CurrentCaseEvent)
            For Each cCaseEvent As cCaseEvent In cCase.CaseEvents
                CurrentCaseEvent = New cComboItem(cCaseEvent.ToString, cCaseEvent.CaseEventID)
                If CaseEventDataSource.Contains(CurrentCaseEvent) = False Then
                    CaseEventDataSource.Add(CurrentCaseEvent)
                End If

            Next
            With Me.cboCaseEventID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = CaseEventDataSource
            End With
            ' Cleared before SetupDisplay, which sets and clears the flag itself.
            Me._loading = False
            Me.SetupDisplay()

        Finally
            Me._loading = False
        End Try
    End Sub

    Private Sub UnloadControl()

        UnloadComboBoxes()

        UnloadEvSecur()

    End Sub
    ''' <summary>
    ''' Saves the exhibit before the base save. The evidence record is not saved here; the setters
    ''' and Disposed save it.
    ''' </summary>
    Public Overrides Function Save() As Integer
        If CaseEvidence IsNot Nothing Then CaseEvidence.Save()
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' Only a dialog result of OK with a positive ID relinks the exhibit.
    ''' </summary>
    Private Sub btnSearchEvidence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchEvidence.Click
        Try
            _searching = True
            Using f As New frmSearchEvidence
                If f.ShowDialog = DialogResult.OK AndAlso f.EvidenceID > 0 Then
                    CaseEvidence.EvidenceID = f.EvidenceID
                End If
            End Using
        Finally
            _searching = False
        End Try
    End Sub

    ''' <summary>
    ''' Gives immediate feedback: checking hold disables the release date.
    ''' </summary>
    Private Sub chkHold_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHold.CheckedChanged
        Me.pdbReleaseDate.Enabled = Not chkHold.Checked

    End Sub

    ''' <summary>
    ''' After a date is accepted, hold is enabled only while the evidence still has no release date.
    ''' Without evidence, hold is checked when the picker holds MinValue.
    ''' </summary>
    Private Sub pdbReleaseDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles pdbReleaseDate.Validated
        If _evidence IsNot Nothing Then
            Me.chkHold.Enabled = _evidence.ReleaseDate = Date.MinValue
        Else
            Me.chkHold.Checked = (pdbReleaseDate.Value = Date.MinValue)
        End If

    End Sub

    ''' <summary>
    ''' A MinValue date skips all checks. For any other date, the user is warned when the same
    ''' evidence is on other cases. Declining resets the date to MinValue, cancels validation and
    ''' offers to open those cases. Proceeding records the current user as the releaser. A date that
    ''' fails the round trip through short date text cancels validation.
    ''' </summary>
    Private Sub pdbReleaseDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles pdbReleaseDate.Validating
        If Not _loading AndAlso _evidence IsNot Nothing Then
            Dim d As New DateTime(0)
            Dim p As DateTime = pdbReleaseDate.Value.Date
            If DateTime.TryParse(p.ToShortDateString, d) Then
                If d > DateTime.MinValue Then
                    Dim caseids As List(Of Integer) = cEvidence.GetCaseIDs(_evidence.EvidenceID)
                    Dim casenumbers As New System.Text.StringBuilder()
                    For Each caseid As Integer In caseids
                        If caseid <> CaseEvidence.CaseID Then
                            casenumbers.AppendLine(cCase.CaseNumberFromCaseID(caseid))
                        End If
                    Next
                    Dim proceed As Boolean = True
                    ' True whenever at least one other case was listed, so the open-cases offer is
                    ' made only after the warning was declined.
                    Dim mustopenfirst As Boolean = (casenumbers.Length > 0)
                    Dim openTheCases As Boolean = False
                    If casenumbers.Length > 0 Then
                        Dim message As String = String.Format("This evidence also appears on the case(s):{0}", vbCrLf)
                        casenumbers.Insert(0, message)
                        casenumbers.AppendLine("Do you wish to proceed?")
                        If MessageBox.Show(casenumbers.ToString, "Proceed?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            proceed = False
                            _evidence.ReleaseDate = DateTime.MinValue
                            pdbReleaseDate.Value = DateTime.MinValue
                            e.Cancel = True
                        End If
                    End If
                    If mustopenfirst AndAlso proceed = False Then
                        If MessageBox.Show("Would you like to open these cases?", "Open The Cases?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            openTheCases = True
                        End If
                    End If
                    If openTheCases Then
                        ' Opens every ID in caseids, which also includes this exhibit's own case.
                        For Each caseid As Integer In caseids
                            CourtGlobal.HandleToMainForm.OpenSingleCase(caseid)
                        Next
                    End If
                    If proceed Then
                        Evidence.ReleaseByUserID = CourtGlobal.CurrentUser.PartyID()
                    End If
                End If
            Else
                e.Cancel = True
            End If

        End If
    End Sub



    ''' <summary>
    ''' Only the first storage item is relocated. The path is "HomePath / Description" with each " /
    ''' " replaced by "~~". For example, "Vault / Shelf 2" and "Box A" give "Vault~~Shelf 2~~Box A".
    ''' </summary>
    Private Sub btnSelectLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectLocation.Click
        If _evidence IsNot Nothing AndAlso _evidence.StorageItems.Count() > 0 Then
            Using f As New frmSelectContainer
                If f.ShowDialog() = DialogResult.OK Then
                    _evidence.StorageItems.Items(0).SetHomeLocation(f.SelectedContainer.StorageContainerID, String.Format("{0} / {1}", f.SelectedContainer.HomePath, f.SelectedContainer.Description).Replace(" / ", "~~"))
                    lblCurrentLocation.Text = _evidence.StorageItems.Items(0).HomeLocationFull
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' When the setting is on, each keystroke in the exhibit description overwrites the evidence
    ''' description box. The objects are updated only when the boxes are validated.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCEDescription.TextChanged
        If CourtGlobal.Settings.AutoPopulateEvidenceInfoFromExhibitInfo Then
            txtDescription.Text = txtCEDescription.Text
        End If
    End Sub

    ''' <summary>
    ''' Same as the description mirroring, for the comment boxes.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCEComment.TextChanged
        If CourtGlobal.Settings.AutoPopulateEvidenceInfoFromExhibitInfo Then
            txtComments.Text = txtCEComment.Text
        End If
    End Sub
End Class
