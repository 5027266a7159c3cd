' Holds the bond-management control's working state: the bonds being edited, lazily created lists
' and template tables, and the bond currently on screen. Property changes from the current bond
' and from bonds in CaseBonds flow into handlers. These cache a new bond's header values in
' private fields, copy a changed field onto sibling bonds grouped under the same bond-number hash
' and save them, and repaint affected cells of the related-bonds grid. Assigning through
' CurrentCaseBond, rather than the field, moves the event subscription and refreshes tool
' visibility. The flags bUpdatingCasebond and bUpdateSiblings keep these handlers from re-entering
' while CheckBonds1 or UpdateSiblings copy values between bonds.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.Interfaces
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports FENRIZALib
Imports FENRIZA.DradaNo

Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Constants/Enumerates"

#Region "Private Variables"
#End Region

#Region "Properties And Events"
#End Region

#Region "Events "
    ''' <summary>
    ''' Receives PropertyChanged from the bond wired up by AddCurrentCaseBondHandlers. Sender is
    ''' cast rather than trusted, so an unexpected sender only skips the bond-specific steps.
    ''' </summary>
    Private Sub _CurrentCaseBond_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        Try

            Dim tCaseBond As cCaseBond = TryCast(sender, cCaseBond)
            ' A CheckNumber change refreshes tool visibility from CurrentCaseBond's status even
            ' when the sender is not a cCaseBond.
            If Not CurrentCaseBond Is Nothing Then
                If String.Compare(e.PropertyName, "CheckNumber", True) = 0 Then
                    Me.SetToolVisibility(CurrentCaseBond.CurrentBondStatus, False)
                End If
            End If
            If tCaseBond Is Nothing Then Exit Sub
            ' Header values are cached only for a new bond and only when no copy or display is in
            ' progress. Values CheckBonds1 pulls from an existing bond while bUpdatingCasebond is
            ' set therefore do not overwrite what was cached.
            If Not bUpdatingCasebond AndAlso Not mbDisplayingBond AndAlso tCaseBond.NewBond Then
                Select Case e.PropertyName
                    Case "BondNumber"
                        ' Writes backing fields directly, bypassing the property setters' equality
                        ' checks.
                        _BondNumber = tCaseBond.BondNumber
                    Case "BookingNumber"
                        _BookingNumber = tCaseBond.BookingNumber
                    Case "DateIssued"
                        _DateIssued = tCaseBond.DateIssued
                    Case "NonCase"
                        _NonCase = tCaseBond.NonCase
                    Case "Blanket"
                        _Blanket = tCaseBond.Blanket
                End Select
                Me.SetToolVisibility(tCaseBond.CurrentBondStatus, False)
            End If
            ' bUpdateSiblings is cleared before copying, so any PropertyChanged the siblings raise
            ' back into this handler does not start another round of copying. Finally restores it
            ' even if a sibling save throws.
            If bUpdateSiblings Then
                Select Case e.PropertyName
                    Case "BondNumber", "BookingNumber", "DateIssued", "Blanket", "NonCase", "DefendantPartyID", "CaseID", "DepositorPartyID", "DepositorName", "DepositorAddress1", "DepositorAddress2", "DepositorCity", "DepositorState",
                        "DepositorZip", "DefendantName", "DefendantAddress1", "DefendantAddress2", "DefendantCity", "DefendantState", "DefendantZip", "InsurancePartyID"
                        bUpdateSiblings = False
                        Try
                            UpdateSiblings(tCaseBond, e.PropertyName)
                        Finally
                            bUpdateSiblings = True
                        End Try
                End Select

            End If
            ' A bond outside CaseBonds is one listed in the related-bonds grid, so only its grid
            ' cells need refreshing.
            If Not Me.CaseBonds.Contains(tCaseBond) Then
                Me.UpdateRelatedCaseBondsGrid(tCaseBond, e.PropertyName)
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed, so a failing sibling save never reaches the code
            ' that changed the property.
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' FindRow returns -1 when the bond has no row, and then nothing happens. Only the cell bound
    ''' to the changed property is invalidated. BondTypeID and CheckNumber affect tool visibility
    ''' alone, and BondStatus affects both. Update then repaints at once instead of waiting for the
    ''' next paint cycle.
    ''' </summary>
    Private Sub UpdateRelatedCaseBondsGrid(ByVal tCaseBond As cCaseBond, ByVal PropertyName As String)
        Dim iRow As Integer = Me.FindRow(tCaseBond, Me.fgRelatedCaseBonds)
        If iRow <> -1 Then
            Select Case PropertyName
                Case "CaseChargeID", "InitialStatuteID"
                    Me.fgRelatedCaseBonds.Invalidate(iRow, cInt(eColumn.Charge))
                Case "CaseNumber"
                    Me.fgRelatedCaseBonds.Invalidate(iRow, cInt(eColumn.CaseNumber))
                Case "BondAmount"
                    Me.fgRelatedCaseBonds.Invalidate(iRow, cInt(eColumn.BondAmount))
                Case "BondStatus"
                    Me.fgRelatedCaseBonds.Invalidate(iRow, cInt(eColumn.BondStatus))
                    Me.SetToolVisibility(tCaseBond.CurrentBondStatus, False)
                Case "BondTypeID"
                    Me.SetToolVisibility(tCaseBond.CurrentBondStatus, False)
                Case "CheckNumber"
                    Me.SetToolVisibility(tCaseBond.CurrentBondStatus, False)
            End Select
            Me.fgRelatedCaseBonds.Update()
        End If
    End Sub

    ''' <summary>
    ''' On OK, a bond with no charge first gets a placeholder with CaseID -1, statute 0 and phase
    ''' "I", so the statute set through _ucCaseBond has a charge to land on. Cancelling the dialog
    ''' changes nothing.
    ''' </summary>
    Private Sub ChooseStatuteForCurrentCaseBond()
        Dim lValue As Int32
        If Me.StatuteLookupForm.ShowDialog = DialogResult.OK Then
            lValue = cInt(Me.StatuteLookupForm.SelectedValue)

            If Not CurrentCaseBond Is Nothing Then
                Dim tCase As cCaseCharge
                If CurrentCaseBond.CaseCharge Is Nothing Then
                    tCase = New cCaseCharge(CourtGlobal.Database, CourtGlobal.Globals)
                    tCase.InitialStatuteID = 0
                    tCase.CaseID = -1
                    tCase.ChargePhase = "I"
                    CurrentCaseBond.CaseCharge = tCase
                End If
                _ucCaseBond.InitialStatuteID = lValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds the scanned image as page 1 of the first document on each bond's post docket, skipping
    ''' any bond whose post docket is ScanDocket itself. The extension is compared
    ''' case-insensitively with "pdf"; any other extension is added as TIFF.
    ''' </summary>
    Private Sub HandleImageScan(ByVal sender As Object, ByVal e As LastImageOperationEventArgs)
        Dim oBond As cCaseBond
        Try
            For Each oBond In CaseBonds
                If oBond.PostCaseDocket.CaseDocketID <> Me.ScanDocket.CaseDocketID Then
                    If e.Extension.ToLower.Equals("pdf") Then
                        oBond.PostCaseDocket.Documents(0).AddPDFStream(e.ImageStream, 1, False)
                    Else
                        oBond.PostCaseDocket.Documents(0).AddTiffDocument(e.ImageStream, 1)
                    End If
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region

#End Region


    ''' <summary>
    ''' Like the other list properties below, the getter creates an empty list on first read, so
    ''' callers never receive Nothing. Assigning Nothing just yields a fresh empty list on the next
    ''' read.
    ''' </summary>
    Private Property NewCaseBonds As List(Of cCaseBond)
        Get
            If _NewCasebonds Is Nothing Then
                _NewCasebonds = New List(Of cCaseBond)
            End If
            Return _NewCasebonds
        End Get
        Set(ByVal value As List(Of cCaseBond))
            _NewCasebonds = value
        End Set
    End Property

    ''' <summary>
    ''' The lookup form is built once by CreateStatuteLookupForm on first use and then reused for
    ''' every statute choice.
    ''' </summary>
    Private ReadOnly Property StatuteLookupForm As frmLookup
        Get
            If Me._StatuteLookupForm Is Nothing Then
                Me.CreateStatuteLookupForm()
            End If
            Return _StatuteLookupForm
        End Get
    End Property

    Private Property GlobalCases As List(Of cCase)
        Get
            If _GlobalCases Is Nothing Then
                _GlobalCases = New List(Of cCase)
            End If
            Return _GlobalCases
        End Get
        Set(ByVal value As List(Of cCase))
            _GlobalCases = value
        End Set
    End Property

    Private Property DateIssued As Date
        Get
            Return _DateIssued

        End Get
        Set(ByVal value As Date)
            ' Round-trips through the short date string to drop the time of day: a value at 14:30
            ' comes back at 00:00 of the same day. Both conversions use the current culture.
            _DateIssued = CDate(value.ToShortDateString)
        End Set
    End Property

    Private Property CaseBondIDs1 As List(Of Integer)
        Get
            If _CaseBondIDs1 Is Nothing Then
                _CaseBondIDs1 = New List(Of Integer)
            End If
            Return _CaseBondIDs1
        End Get
        Set(ByVal value As List(Of Integer))
            _CaseBondIDs1 = value
        End Set
    End Property
    Private Property CaseBondIDs2 As List(Of Integer)
        Get
            If _CaseBondIDs2 Is Nothing Then
                _CaseBondIDs2 = New List(Of Integer)
            End If
            Return _CaseBondIDs2
        End Get
        Set(ByVal value As List(Of Integer))
            _CaseBondIDs2 = value
        End Set
    End Property

    Private Property CaseBondNumbers2 As List(Of String)
        Get
            If _CaseBondNumbers2 Is Nothing Then
                _CaseBondNumbers2 = New List(Of String)
            End If
            Return _CaseBondNumbers2
        End Get
        Set(ByVal value As List(Of String))
            _CaseBondNumbers2 = value
        End Set
    End Property

    Private Property CaseIDsFromtblCase As List(Of Int32)
        Get
            If _CaseIDsFromtblCase Is Nothing Then
                _CaseIDsFromtblCase = New List(Of Int32)
            End If
            Return _CaseIDsFromtblCase
        End Get
        Set(ByVal value As List(Of Int32))
            _CaseIDsFromtblCase = value
        End Set
    End Property

    Private Property CurrentCaseBond As cCaseBond
        Get
            Return _CurrentCaseBond
        End Get
        Set(ByVal value As cCaseBond)
            ' The old bond is unhooked first, so it stops driving this control once replaced.
            If Not _CurrentCaseBond Is Nothing Then
                Me.RemoveCurrentCaseBondHandlers()
            End If

            _CurrentCaseBond = value
            If Not _CurrentCaseBond Is Nothing Then
                ' Removing before adding keeps one subscription even when the same bond is
                ' assigned again.
                Me.RemoveCurrentCaseBondHandlers()
                Me.AddCurrentCaseBondHandlers()
                Me.SetToolVisibility(_CurrentCaseBond.CurrentBondStatus, False)

            Else
                ' With no bond, tools are set as for the NOTREADYTOPOST status, passing True
                ' instead of False.
                Me.SetToolVisibility(CourtGlobal.Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST"), True)
            End If
        End Set
    End Property


    Private Property BookingNumber As String
        Get
            Return _BookingNumber
        End Get
        Set(ByVal value As String)
            ' Equal values return early; the change handler bypasses this by writing
            ' _BookingNumber directly.
            If _BookingNumber = value Then Exit Property
            _BookingNumber = value
        End Set
    End Property

    Private Property BondNumber As String
        Get
            Return _BondNumber
        End Get
        Set(ByVal value As String)
            If _BondNumber = value Then Exit Property

            _BondNumber = value
        End Set
    End Property

    Private Property CaseBonds As List(Of cCaseBond)
        Get
            If _CaseBonds Is Nothing Then
                _CaseBonds = New List(Of cCaseBond)
            End If
            Return _CaseBonds
        End Get
        Set(ByVal value As List(Of cCaseBond))
            _CaseBonds = value
        End Set
    End Property

    ''' <summary>
    ''' Ignores Nothing and bonds already in the list. Removing the handler before adding ensures
    ''' HandlePropertyChanged is attached once per bond.
    ''' </summary>
    Private Sub AddCaseBond(ByVal pbond As cCaseBond)
        If Not pbond Is Nothing AndAlso Not Me.CaseBonds.Contains(pbond) Then
            RemoveHandler pbond.PropertyChanged, AddressOf Me.HandlePropertyChanged
            AddHandler pbond.PropertyChanged, AddressOf Me.HandlePropertyChanged
            Me.CaseBonds.Add(pbond)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors AddCaseBond: the handler is detached only for a bond that is actually in the list,
    ''' so unknown bonds are left untouched.
    ''' </summary>
    Private Sub RemoveCaseBond(ByVal pbond As cCaseBond)
        If Not pbond Is Nothing Then
            If Me.CaseBonds.Contains(pbond) Then
                RemoveHandler pbond.PropertyChanged, AddressOf Me.HandlePropertyChanged
                Me.CaseBonds.Remove(pbond)
            End If
        End If
    End Sub

    Private Property CaseCharges As List(Of cCaseCharge)
        Get
            If _CaseCharges Is Nothing Then
                _CaseCharges = New List(Of cCaseCharge)
            End If
            Return _CaseCharges
        End Get
        Set(ByVal value As List(Of cCaseCharge))
            _CaseCharges = value
        End Set
    End Property

    ''' <summary>
    ''' Both template properties build separate tables with the same schema from
    ''' CreateTemplateTable.
    ''' </summary>
    Private ReadOnly Property TemplateRelatedDataTable As DataTable
        Get
            If _TemplateRelatedDataTable Is Nothing Then
                _TemplateRelatedDataTable = Me.CreateTemplateTable
            End If
            Return _TemplateRelatedDataTable
        End Get
    End Property

    Private ReadOnly Property TemplateDataTable As DataTable
        Get
            If _TemplateDataTable Is Nothing Then
                _TemplateDataTable = Me.CreateTemplateTable
            End If
            Return _TemplateDataTable
        End Get
    End Property

    ''' <summary>
    ''' The CaseBond column holds the bond object itself, next to display strings and its ID. If
    ''' adding a column fails, the error is shown and the partly built table is still returned.
    ''' </summary>
    Private Function CreateTemplateTable() As DataTable
        Dim oDataTable As New DataTable
        Try
            oDataTable.Columns.Add("CaseNumber", GetType(String))
            oDataTable.Columns.Add("BondAmount", GetType(String))
            oDataTable.Columns.Add("BondStatus", GetType(String))
            oDataTable.Columns.Add("Charge", GetType(String))
            oDataTable.Columns.Add("CaseBond", GetType(cCaseBond))
            oDataTable.Columns.Add("CaseBondID", GetType(Int32))
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return oDataTable
    End Function

    ''' <summary>
    ''' Each row's reference to its bond is dropped before the rows are cleared.
    ''' </summary>
    Private Sub ClearTemplateDataTable()
        For Each row As DataRow In TemplateDataTable.Rows
            row("CaseBond") = Nothing
        Next
        TemplateDataTable.Clear()
    End Sub

    Private Sub ClearTemplateRelatedDataTable()
        For Each row As DataRow In TemplateRelatedDataTable.Rows
            row("CaseBond") = Nothing
        Next
        TemplateRelatedDataTable.Clear()
    End Sub

    ''' <summary>
    ''' Runs only when the ShowRelatedCasesForBonds setting is on. The grid is hidden and a
    ''' ucRelatedCaseBond control fills the group box's first child control in its place.
    ''' </summary>
    Private Sub LoadRelatedBonds()
        If CourtGlobal.Globals.Settings.ShowRelatedCasesForBonds Then
            Me._ucRelatedCaseBonds = New ucRelatedCaseBond(Me)
            Me._ucRelatedCaseBonds.Dock = DockStyle.Fill
            Me.ugbRelatedCaseBonds.Text = "Related Cases"
            Me.fgRelatedCaseBonds.Visible = False
            Me.ugbRelatedCaseBonds.Controls(0).Controls.Add(Me._ucRelatedCaseBonds)
        End If
    End Sub

    ''' <summary>
    ''' Callers must ensure _CurrentCaseBond is not Nothing, since RemoveHandler on a Nothing source
    ''' throws; the CurrentCaseBond setter checks before each call.
    ''' </summary>
    Private Sub RemoveCurrentCaseBondHandlers()
        RemoveHandler Me._CurrentCaseBond.PropertyChanged, AddressOf Me._CurrentCaseBond_PropertyChanged
    End Sub

    Private Sub AddCurrentCaseBondHandlers()
        RemoveHandler Me._CurrentCaseBond.PropertyChanged, AddressOf Me._CurrentCaseBond_PropertyChanged
        AddHandler Me._CurrentCaseBond.PropertyChanged, AddressOf Me._CurrentCaseBond_PropertyChanged
    End Sub

    ''' <summary>
    ''' Returns False for an empty list; otherwise True as soon as any bond is flagged NewBond.
    ''' </summary>
    Private Function ExistsNewBond() As Boolean
        For Each bond As cCaseBond In Me.CaseBonds
            If bond.NewBond Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' newBonds groups bonds by BondNumberHashCode. The named field is copied to every other bond
    ''' in the group, the source being recognised by HashCode, and each is saved only in a second
    ''' pass. A bond with no group is left alone.
    ''' </summary>
    Private Sub UpdateSiblings(ByVal pCaseBond As cCaseBond, ByVal pPropertyName As String)
        If pCaseBond Is Nothing Then Exit Sub
        If Me.newBonds.ContainsKey(pCaseBond.BondNumberHashCode) Then
            For Each index In newBonds(pCaseBond.BondNumberHashCode).Keys
                If newBonds(pCaseBond.BondNumberHashCode)(index).HashCode <> pCaseBond.HashCode Then
                    newBonds(pCaseBond.BondNumberHashCode)(index).FieldByName(pPropertyName) = pCaseBond.FieldByName(pPropertyName)
                End If
            Next
            For Each index In newBonds(pCaseBond.BondNumberHashCode).Keys
                If newBonds(pCaseBond.BondNumberHashCode)(index).HashCode <> pCaseBond.HashCode Then
                    newBonds(pCaseBond.BondNumberHashCode)(index).Save()
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Returns immediately for an empty bond number. In BondEntry mode, finding an existing bond
    ''' either retrieves it or cancels the passed event; in InCase mode, it copies party, issue date
    ''' and booking details onto pCaseBond.
    ''' </summary>
    Private Sub CheckBonds1(ByVal pCaseBond As cCaseBond, ByRef e As System.ComponentModel.CancelEventArgs, ByVal pBondNumber As String)
        If pBondNumber.Length = 0 Then Exit Sub
        Dim sbStringBuilder As New Text.StringBuilder
        If _Mode = eMode.BondEntry Then
            If CheckForExistingCaseBonds1(pBondNumber) > 0 Then
                sbStringBuilder.AppendLine(string.Format("Found an existing bond with bond # {0}.", pBondNumber))
                sbStringBuilder.AppendLine("Would you like to retrieve this bond?")
                ' A new bond asks the user first. Choosing No cancels the event and blanks the
                ' bond number box; an existing bond is retrieved without asking.
                If pCaseBond.NewBond Then
                    If MessageBox.Show(sbStringBuilder.ToString, "Found Existing Bond", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Me.SetNewBondFields(pCaseBond)
                        _BondNumber = pBondNumber
                        Me.RetrieveCaseBonds(eSearchMode.Search1)
                    Else
                        e.Cancel = True
                        _ucCaseBond.txtBondNumber.Text = ""
                    End If
                Else
                    SetNewBondFields(pCaseBond)
                    Me.RetrieveCaseBonds(eSearchMode.Search1)
                End If
            Else
                ' With no match, the bond's own number becomes the cached bond number.
                _BondNumber = pCaseBond.BondNumber
            End If
        ElseIf _Mode = eMode.InCase Then
            'before testing a new bond for existing, see if it already exists in bond collection
            'if not and there are existing bonds for the case, must set defaults....
            If CheckForExistingCaseBonds1(pCaseBond.BondNumber) > 0 Then
                ' The loop reads CaseBondIDs1 after the lookup and copies from the first listed ID
                ' already loaded in _Case.CaseBonds. bUpdatingCasebond is held during the copy so
                ' the change handler does not cache these values.
                Dim bExists As Boolean = False
                For i = 0 To CaseBondIDs1.Count - 1
                    If _Case.CaseBonds.Contains(CaseBondIDs1(i)) Then
                        bUpdatingCasebond = True
                        With _Case.CaseBonds(CaseBondIDs1(i))
                            pCaseBond.Defendant = .Defendant
                            pCaseBond.Depositor = .Depositor
                            pCaseBond.Insurer = .Insurer
                            pCaseBond.DateIssued = .DateIssued
                            pCaseBond.BookingNumber = .BookingNumber
                        End With
                        bUpdatingCasebond = False
                        bExists = True
                        Exit For
                    End If
                Next
                ' When no matching bond is loaded in the case, the first listed ID is loaded from
                ' the database and copied instead.
                If Not bExists Then
                    Dim otCaseBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
                    otCaseBond.Load(CaseBondIDs1(0))
                    bUpdatingCasebond = True
                    With otCaseBond
                        pCaseBond.Defendant = .Defendant
                        pCaseBond.Depositor = .Depositor
                        pCaseBond.Insurer = .Insurer
                        pCaseBond.DateIssued = .DateIssued
                        pCaseBond.BookingNumber = .BookingNumber
                    End With
                    bUpdatingCasebond = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same lookup with no prompting, copying or mode check; an empty bond number skips
    ''' it.
    ''' </summary>
    Private Sub CheckBonds1(ByVal pCaseBond As cCaseBond)
        If pCaseBond.BondNumber.Length = 0 Then Exit Sub
        CheckForExistingCaseBonds1(pCaseBond.BondNumber)
    End Sub

End Class
