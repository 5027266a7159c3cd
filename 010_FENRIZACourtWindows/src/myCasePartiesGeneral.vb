' Shows a case's parties in a C1FlexGrid. Each case party type gets a header row, and under it
' each party's name and ID, attorney or party type, and optional DOB, DOD, gender and family code.
' Setting CaseObject loads its CaseParties, which rebuilds the grid through RefreshPartiesNow and
' BindData; SetGridColumns then shows only the date and gender columns that some party type asks
' for. BindData draws case-type party types before court-type ones and skips codes already drawn,
' while muni systems go through BindMuniData with no header rows. Change events from the case and
' its parties, hooked in the constructor, redraw the whole grid each time, and a double-click
' raises ShowPartiesTab.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

<System.ComponentModel.ToolboxItem(False)>
Partial Public Class myCasePartiesGeneral
    Inherits UserControl
    Implements IPartiesView

    ''' <summary>
    ''' True while BindData or BindMuniData is rebuilding the grid rows; set back to False once rows
    ''' are added, before the first party row is selected.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' Grid styles created once in CreateStyles: the header style for category rows, and two stripe
    ''' styles alternated between party rows inside each category.
    ''' </summary>
    Private _headerStyle As CellStyle
    Private _itemStyleA As CellStyle
    Private _itemStyleB As CellStyle
    Private _priorRow As Integer = -1

#Region " Constructors "

    ''' <summary>
    ''' Builds the grid from the designer and registers the three named styles; CreateStyles must
    ''' follow InitializeComponent because it adds styles to the fg grid's style collection.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        CreateStyles()

    End Sub

    ''' <summary>
    ''' Assigning CaseObject first fills _case and _caseParties and draws the grid, so the handlers
    ''' below attach to live objects; a case, or a case whose CaseParties is Nothing, would make
    ''' these AddHandler lines throw. The handlers stay on these instances even if CaseObject is
    ''' later replaced.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase)
        Me.New()
        Me.CaseObject = pcCase

        ' Add any initialization after the InitializeComponent() call.
        AddHandler _caseParties.ChildChanged, AddressOf RefreshPartiesNow
        ' Any change to a party, its child party or the collection item triggers a full redraw
        ' rather than an update of one row.
        AddHandler _caseParties.ChildPartyChanged, AddressOf RefreshPartiesNow
        AddHandler _caseParties.BaseItemChanged, AddressOf RefreshPartiesNow

        ' The first defendant and first plaintiff IDs and their attorney IDs decide which attorney
        ' AddPartyRow shows, so changes to them, or to the agency, also redraw.
        AddHandler _case.DefendantAttorneyIDChanged, AddressOf RefreshPartiesNow
        AddHandler _case.PlaintiffAttorneyIDChanged, AddressOf RefreshPartiesNow
        AddHandler _case.FirstDefendantIDChanged, AddressOf RefreshPartiesNow
        AddHandler _case.FirstPlaintiffIDChanged, AddressOf RefreshPartiesNow
        AddHandler _case.AgencyIDChanged, AddressOf RefreshPartiesNow

    End Sub

#End Region

    Private WithEvents _caseParties As cCaseParties

    Private WithEvents _case As cCase

    ''' <summary>
    ''' Setting the case pulls its CaseParties through the CaseParties property, whose setter
    ''' already redraws the rows; SetGridColumns runs afterwards and only toggles column visibility,
    ''' so no second bind is needed. Setting Nothing clears CaseParties too, and BindData then
    ''' leaves the rows untouched.
    ''' </summary>
    Public Property CaseObject As cCase Implements IPartiesView.CaseObject
        Set(value As cCase)
            _case = value
            If Not _case Is Nothing Then
                Me.CaseParties = Me.CaseObject.CaseParties
            Else
                Me.CaseParties = Nothing
            End If
            SetGridColumns()
        End Set
        Get
            Return _case
        End Get
    End Property

    ''' <summary>
    ''' Every assignment rebuilds the grid immediately through RefreshPartiesNow, even when the same
    ''' collection is assigned again.
    ''' </summary>
    Public Property CaseParties() As cCaseParties
        Get
            Return _caseParties
        End Get
        Set(ByVal value As cCaseParties)
            _caseParties = value
            RefreshPartiesNow()
        End Set
    End Property

    ''' <summary>
    ''' Official version to refresh the parties tab.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshPartiesNow()
        ' Records whether SuspendLayout ran, so Finally calls ResumeLayout only to pair it; an
        ' early exit or a failure before suspending leaves layout alone.
        Dim suspended As Boolean = False
        Try

            ' Change events from the case objects can still arrive after the grid is disposed;
            ' binding then would touch a dead grid, so the refresh is dropped.
            If Me.fg.IsDisposed OrElse Me.fg.Disposing Then
                Exit Sub
            End If

            Application.UseWaitCursor = True
            Me.fg.SuspendLayout()
            suspended = True

            BindData()

            Application.UseWaitCursor = False
        Catch ex As Exception
            ' Errors are shown to the user here rather than passed back to whichever event raised
            ' the refresh.
            CourtGlobal.ShowError(ex, "")
        Finally
            If suspended Then
                Me.fg.ResumeLayout()
            End If
            ' Clears the wait cursor on every path, including a failure inside BindData.
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Starts with DOB, DOD and Gender hidden, then shows each one if any party type in the court
    ''' type or the case type asks for it, so the result is the union. For example, court types with
    ''' no flags and one case type with ShowDOB_General leave only DOB visible.
    ''' </summary>
    Private Sub SetGridColumns()
        If Me.fg.IsDisposed = False AndAlso Me.fg.Disposing = False Then
            ' set everything to false then set the CasePartyType values to determine what displays and what does not.
            Me.fg.Cols("DOB").Visible = False
            Me.fg.Cols("DOD").Visible = False
            Me.fg.Cols("Gender").Visible = False
            If Not Me.CaseObject Is Nothing Then
                If Not Me.CaseObject.CourtType Is Nothing Then
                    ' loops through the casePartyTypes and Sets the defaults to show the values
                    SetGridColumnsCasePartyTypes(Me.CaseObject.CourtType.CasePartyTypes)
                End If
                If Not Me.CaseObject.CaseType Is Nothing Then
                    ' loops through the casePartyTypes and Sets the defaults to show the values
                    SetGridColumnsCasePartyTypes(Me.CaseObject.CaseType.CasePartyTypes)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only turns columns on, never off, so a later type without a flag cannot hide a column an
    ''' earlier type showed.
    ''' </summary>
    Private Sub SetGridColumnsCasePartyTypes(ByVal items As cCasePartyTypes)
        For Each cpt As cCasePartyType In items
            If cpt.ShowDOB_General Then
                Me.fg.Cols("DOB").Visible = True
            End If
            If cpt.ShowDOD_General Then
                Me.fg.Cols("DOD").Visible = True
            End If
            If cpt.ShowGender_General Then
                Me.fg.Cols("Gender").Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Muni layout: one flat list in court-type PresentationOrder with no category header or spacer
    ''' rows; the Attorney column carries the party type instead (see AddPartyRow). It reads
    ''' CourtType without a null check, so the case must have one.
    ''' </summary>
    Private Sub BindMuniData()
        Me._loading = True

        ' A count of 1 keeps only the fixed header row and drops every data row from the last
        ' bind.
        Me.fg.Rows.Count = 1

        Dim partiesByType As List(Of cCaseParty)
        Dim cpt As cCasePartyType
        Dim altRow As Integer

        If Not Me.CaseObject Is Nothing Then
            With Me.CaseObject.CourtType.CasePartyTypes
                .Sort("PresentationOrder")
            End With

            With Me.CaseParties
                .Sort("PrimaryPartyType, PartySequence")
            End With

            cpt = Nothing
            For categoryIndex As Integer = 0 To Me.CaseObject.CourtType.CasePartyTypes.Count - 1

                cpt = Me.CaseObject.CourtType.CasePartyTypes.Items(categoryIndex)

                partiesByType = Me.CaseParties.GetPartiesByCasePartyType(cpt.CasePartyType)
                Dim sort As New GenericSorter(Of cCaseParty)
                sort.SortString = "PartySequence"
                partiesByType.Sort(sort)

                If partiesByType.Count > 0 Then
                    Dim provider As cCaseParty
                    For providerIndex As Integer = 0 To partiesByType.Count - 1
                        provider = partiesByType(providerIndex)
                        ' A party found by type that has no parent collection and is not yet in
                        ' CaseParties is added to it, so later lookups see it.
                        If provider.ParentCaseParties Is Nothing AndAlso Not Me.CaseParties.Contains(provider) Then
                            Me.CaseParties.Add(provider)
                        End If

                        If Not provider.Party Is Nothing Then
                            provider.Party.SortPartyNames()

                            ' Attorney entries appear only while they have no deactivation date;
                            ' other types show regardless. A provider with no Party object adds no
                            ' row but still flips the stripe below.
                            If String.Equals(provider.CasePartyType, "ATT", StringComparison.CurrentCultureIgnoreCase) = True Then
                                If provider.DeactivateDate = Nothing Then
                                    Me.AddPartyRow(provider, cpt, altRow = 0)
                                End If
                            Else
                                Me.AddPartyRow(provider, cpt, altRow = 0)
                            End If
                        End If

                        ' Toggles after each provider. Because altRow = 0 is passed as the alt
                        ' flag, the first row of a type gets _itemStyleB, the second _itemStyleA,
                        ' the third B again.
                        If altRow = 1 Then
                            altRow = 0
                        Else
                            altRow = 1
                        End If
                    Next providerIndex
                    altRow = 0
                End If
            Next categoryIndex

            Me._loading = False

            ' A RowSel of 0 or 1 means nothing past the first data row is chosen, so the first row
            ' holding a cCaseParty in UserData is selected.
            If Me.fg.RowSel <= 1 Then
                For index As Integer = 1 To Me.fg.Rows.Count - 1
                    If TypeOf Me.fg.Rows(index).UserData Is cCaseParty Then
                        Me.fg.Select(index, 0)
                        Exit For
                    End If
                Next index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every row from CaseParties and does nothing when no case is set. Only party types
    ''' that allow an attorney or are a responding or filing party are drawn, and a type with no
    ''' parties gets no header.
    ''' </summary>
    Private Sub BindData()
        If Not Me.CaseObject Is Nothing Then
            Me._loading = True
            Me.fg.Rows.Count = 1

            ' FamilyCode visibility comes from the shared cParty.FamilyIDActive setting, not from
            ' the party types.
            Me.fg.Cols("FamilyCode").Visible = cParty.FamilyIDActive
            ' Muni systems use the flat layout and skip everything below; the cleared rows and the
            ' _loading flag set above carry into BindMuniData.
            If Not Me.CaseObject.GlobalClass Is Nothing AndAlso Me.CaseObject.GlobalClass.Settings.MuniSystem = True Then
                BindMuniData()
                Return
            End If


            Dim altRow As Integer = 0
            Dim cptIndex As Integer = 0
            Dim providerIndex As Integer = 0
            Dim partiesByType As List(Of cCaseParty) = Nothing
            Dim cpt As cCasePartyType = Nothing
            Dim provider As cCaseParty = Nothing
            Dim addedCPT As New List(Of String) 'Holds added casePartyTypes to keep from adding them more than once.

            Dim sort As New GenericSorter(Of cCaseParty)
            sort.SortString = "PartySequence"

            ' sorts the case partiest by primarypartytype and partysequence
            Me.CaseParties.Sort("PrimaryPartyType, PartySequence")

            ' Handles CaseType
            If Not Me.CaseObject.CaseType Is Nothing AndAlso Me.CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                ' sorts the Case Cateories
                Me.CaseObject.CaseType.CasePartyTypes.Sort("PresentationOrder")

                ' Each qualifying case type yields a header row followed by its parties sorted by
                ' PartySequence.
                For cptIndex = 0 To Me.CaseObject.CaseType.CasePartyTypes.Count - 1
                    cpt = Me.CaseObject.CaseType.CasePartyTypes.Items(cptIndex)
                    If cpt.AllowAttorney Or cpt.RespondingParty Or cpt.FilingParty Then

                        partiesByType = Me.CaseParties.GetPartiesByCasePartyType(cpt.CasePartyType)
                        partiesByType.Sort(sort)

                        If partiesByType.Count > 0 Then
                            ' Recorded only when rows are actually drawn, so a court type with the
                            ' same code is still drawn if the case type had no parties.
                            addedCPT.Add(cpt.CasePartyType)

                            ' Adds the category (filing_party, victim, etc.)
                            Me.AddCategoryRow(cpt)

                            For providerIndex = 0 To partiesByType.Count - 1
                                provider = partiesByType(providerIndex)
                                If provider.ParentCaseParties Is Nothing AndAlso Not Me.CaseParties.Contains(provider) Then
                                    Me.CaseParties.Add(provider) 'Brings in all attorneys as well
                                End If
                                If Not provider.Party Is Nothing Then
                                    provider.Party.SortPartyNames()
                                    Me.AddPartyRow(provider, cpt, altRow = 0)
                                End If

                                ' alternates the row color as well.
                                If altRow = 1 Then
                                    altRow = 0
                                Else
                                    altRow = 1
                                End If
                            Next providerIndex
                            ' Restarting at 0 makes each category begin on the same stripe colour,
                            ' _itemStyleB.
                            altRow = 0
                        End If
                    End If
                Next cptIndex
            End If

            ' Handles Court
            If Not Me.CaseObject.CourtType Is Nothing AndAlso Me.CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                Me.CaseObject.CourtType.CasePartyTypes.Sort("PresentationOrder")

                For cptIndex = 0 To Me.CaseObject.CourtType.CasePartyTypes.Count - 1
                    cpt = Me.CaseObject.CourtType.CasePartyTypes.Items(cptIndex)
                    ' Skips codes the case-type pass already drew, so a code in both lists appears
                    ' once, under the case type's description and flags.
                    If Not addedCPT.Contains(cpt.CasePartyType) AndAlso (cpt.AllowAttorney Or cpt.RespondingParty Or cpt.FilingParty) Then

                        ' gets the caseParties by the casePartyType I'm iterating through
                        partiesByType = Me.CaseParties.GetPartiesByCasePartyType(cpt.CasePartyType)
                        partiesByType.Sort(sort)

                        If partiesByType.Count > 0 Then
                            Me.AddCategoryRow(cpt)

                            For providerIndex = 0 To partiesByType.Count - 1
                                provider = partiesByType(providerIndex)

                                If provider.ParentCaseParties Is Nothing AndAlso Not Me.CaseParties.Contains(provider) Then
                                    Me.CaseParties.Add(provider) 'Brings in all attorneys as well
                                End If
                                If Not provider.Party Is Nothing Then
                                    ' puts the names in order before it displays them
                                    provider.Party.SortPartyNames()

                                    Me.AddPartyRow(provider, cpt, altRow = 0)
                                End If
                                If altRow = 1 Then

                                    altRow = 0
                                Else
                                    altRow = 1
                                End If
                            Next providerIndex
                            altRow = 0
                        End If
                    End If
                Next cptIndex
            End If

            addedCPT.Clear()
            addedCPT = Nothing

            Me._loading = False

            ' if no selected row then select the first one.
            If Me.fg.RowSel <= 1 Then
                ' Category and spacer rows carry no UserData, so the test skips them: with a
                ' header at row 1 and the first party at row 2, row 2 is selected.
                For cptIndex = 1 To Me.fg.Rows.Count - 1
                    If TypeOf Me.fg.Rows(cptIndex).UserData Is cCaseParty Then
                        Me.fg.Select(cptIndex, 0)
                        Exit For
                    End If
                Next cptIndex
            End If
        End If

    End Sub

    ''' <summary>
    ''' Puts a 12-pixel spacer row before a new header when rows beyond the fixed row and one more
    ''' already exist, so the first header gets no spacer above it.
    ''' </summary>
    Private Sub AddCategoryRow(ByVal cpt As cCasePartyType)
        Dim row As Row
        Dim img As Image

        If Me.fg.Rows.Count > 2 Then
            Dim blankRow As Row = Me.fg.Rows.Add()
            blankRow.AllowMerging = True
            blankRow.Height = 12
            For i As Integer = 0 To Me.fg.Cols.Count - 1
                blankRow.Item(i) = ""
            Next i
        End If

        row = Me.fg.Rows.Add()
        row.AllowMerging = True

        row.Style = Me._headerStyle
        img = Me.GetCategoryImage(cpt.CasePartyType)

        ' Every cell gets the same description and icon, so with merging allowed the row can show
        ' as one band, with the icon placed by _headerStyle's left-centre ImageAlign.
        For i As Integer = 0 To Me.fg.Cols.Count - 1
            row.Item(i) = cpt.Description
            Me.fg.SetCellImage(row.Index, i, img)
        Next i
    End Sub

    ''' <summary>
    ''' Adds one party row whose UserData holds the cCaseParty, which is how the selection code
    ''' tells party rows from header and spacer rows. Returns without a row if the party has no
    ''' Party object.
    ''' </summary>
    Private Sub AddPartyRow(ByVal caseParty As cCaseParty, ByVal cpt As cCasePartyType, ByVal alt As Boolean)
        If caseParty.Party Is Nothing Then
            Exit Sub
        End If

        Dim row As Row = Me.fg.Rows.Add()

        If alt = True Then
            row.Style = Me._itemStyleB
        Else
            row.Style = Me._itemStyleA
        End If

        row.UserData = caseParty
        Dim partyName As String = String.Empty
        Try
            partyName = caseParty.DisplayName

        Catch nullEx As NullReferenceException
            partyName = "No Party Name"
        Finally
            ' Runs even when DisplayName threw, so the ID is always appended: a DisplayName of ABC
            ' with PartyID 42 gives "ABC (42)", and a failed name gives "No Party Name (42)".
            partyName = partyName & " (" & caseParty.PartyID.ToString & ")"
            row("PartyName") = partyName
        End Try

        ' In muni mode the Attorney column is relabelled "Party Type" in the fixed header row and
        ' shows the type's description; the setting is read through CaseParties.GlobalClass here,
        ' not through the case.
        If Me.CaseParties.GlobalClass.Settings.MuniSystem = True Then
            Me.fg.Rows(0)("Attorney") = "Party Type"
            row("Attorney") = cpt.Description
        Else
            If cpt.AllowAttorney Then
                'added Muni settings
                Dim attorneys As List(Of cCaseParty) = caseParty.Attorneys
                If attorneys IsNot Nothing AndAlso attorneys.Count > 0 Then
                    Dim attorney As String = String.Empty
                    ' The case's first defendant shows the case's defendant attorney and the first
                    ' plaintiff shows the plaintiff attorney; every other party, or any party when
                    ' no case is set, shows its first active attorney.
                    If Not Me.CaseObject Is Nothing Then
                        If Me.CaseObject.FirstDefendantID = caseParty.PartyID Then
                            SetAttorneyByCaseAttorneyID(row, Me.CaseObject.DefendantAttorneyID, attorneys)
                        Else
                            If Me.CaseObject.FirstPlaintiffID = caseParty.PartyID Then
                                SetAttorneyByCaseAttorneyID(row, Me.CaseObject.PlaintiffAttorneyID, attorneys)
                            Else
                                SetAttorneyByFirstNotDeactivated(row, attorneys)
                            End If
                        End If
                    Else
                        SetAttorneyByFirstNotDeactivated(row, attorneys)
                    End If
                Else
                    row("Attorney") = String.Empty
                End If
            Else
                row("Attorney") = String.Empty
            End If

            ' Witness rows replace whatever the attorney logic wrote with the description of the
            ' WitnessType lookup matching CasePartySubType, or a blank if none matches.
            If cpt.CasePartyType = "WIT" Then
                Dim witnessType As cLookup = CourtGlobal.Globals.Lookups.GetByCode(caseParty.CasePartySubType, "WitnessType")
                If Not witnessType Is Nothing Then
                    row("Attorney") = witnessType.Description
                Else
                    row("Attorney") = String.Empty
                End If
            End If
        End If

        ' Cells for flags this type does not set are blanked, since the column may still be
        ' visible because another type set it.
        If cpt.ShowDOB_General Then
            ' A DOB equal to Nothing, the type's default value, shows as an empty string instead
            ' of a date; DOD below follows the same rule.
            row("DOB") = IIf(caseParty.Party.DOB <> Nothing, caseParty.Party.DOB.ToShortDateString, "")
        Else
            row("DOB") = String.Empty
        End If

        If cpt.ShowDOD_General Then
            row("DOD") = IIf(caseParty.Party.DOD <> Nothing, caseParty.Party.DOD.ToShortDateString, "")
        Else
            row("DOD") = String.Empty
        End If

        If cpt.ShowGender_General Then
            row("Gender") = caseParty.Party.Gender
        Else
            row("Gender") = String.Empty
        End If

        'Setting FamilyCode together with the other columns put it in the wrong cell,
        'so it is set on its own line.
        row("FamilyCode") = caseParty.Party.FamilyCode
    End Sub

    ''' <summary>
    ''' Clears the cell, then writes the first attorney with no DeactivateDate. The Finally block
    ''' runs before Exit For leaves the loop, so the cell gets the name, or "No Party Name" if
    ''' DisplayName threw; with no active attorney the cell stays empty.
    ''' </summary>
    Private Sub SetAttorneyByFirstNotDeactivated(ByVal row As Row, ByVal attorneys As List(Of cCaseParty))
        Dim attorney As String = String.Empty
        row("Attorney") = ""
        For attIndex As Integer = 0 To attorneys.Count - 1
            If attorneys(attIndex).DeactivateDate = Nothing Then
                Try
                    attorney = attorneys(attIndex).DisplayName
                    Exit For
                Catch nullEx As NullReferenceException
                    attorney = "No Party Name"
                    Exit For
                Finally
                    row("Attorney") = attorney
                End Try
            End If

        Next attIndex
    End Sub

    ''' <summary>
    ''' Shows only the attorney whose PartyID matches the case's attorney ID, and only if not
    ''' deactivated, with no fallback: if attorney 7 is named but deactivated, the cell is blank
    ''' even when another active attorney exists.
    ''' </summary>
    Private Sub SetAttorneyByCaseAttorneyID(ByVal row As Row, ByVal attorneyID As Integer, ByVal attorneys As List(Of cCaseParty))

        Dim returnAttorney As cCaseParty = attorneys.FirstOrDefault(Function(x) x.PartyID = attorneyID)

        If Not returnAttorney Is Nothing AndAlso returnAttorney.DeactivateDate = Nothing Then
            row("Attorney") = returnAttorney.DisplayName
            Return
        End If

        row("Attorney") = ""

    End Sub

    ''' <summary>
    ''' These overloads match the EventArgs and BaseItemChangedEventArgs event signatures, so every
    ''' change event can route to the same parameterless refresh.
    ''' </summary>
    Private Sub RefreshPartiesNow(ByVal sender As Object, ByVal e As EventArgs)
        Me.RefreshPartiesNow()
    End Sub

    Private Sub RefreshPartiesNow(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Me.RefreshPartiesNow()
    End Sub

    ''' <summary>
    ''' Entry point for callers through IPartiesView; it runs the same full rebuild as the event
    ''' path.
    ''' </summary>
    Public Sub RefreshParties() Implements IPartiesView.RefreshParties
        Me.RefreshPartiesNow()
    End Sub

    Public Event ShowPartiesTab As IPartiesView.ShowPartiesTabEventHandler Implements IPartiesView.ShowPartiesTab

    ''' <summary>
    ''' Starts from a blank 16x16 bitmap; codes whose Case is empty (AGCY, BD, BI, CTY, SCH, SYS)
    ''' keep that blank image, while unknown codes get the generic party icon.
    ''' </summary>
    Private Function GetCategoryImage(ByVal code As String) As Image
        Dim img As Image = New Bitmap(16, 16)
        Select Case code
            Case "AGCY"
            Case "BD"
            Case "BI"
            Case "CLK", "CTYCLK"
                img = My.Resources.UserHomeFemaleEdit_16
            Case "CTY"
            Case "DEF"
                img = My.Resources.party_other_16
            Case "EMP"
                img = My.Resources.party_other_16
            Case "JDG"
                img = My.Resources.party_judge_16
            Case "LF", "ATT"
                img = My.Resources.party_attorney_16
            Case "OFF"
                img = My.Resources.party_officer_16
            Case "PG"
                img = My.Resources.party_other_16
            Case "PLTF"
                img = My.Resources.party_other_16
            Case "SCH"
            Case "SYS"
            Case "WIT", "VICT"
                img = My.Resources.party_other_16
            Case Else
                img = My.Resources.party_other_16
        End Select

        Return img
    End Function

    ''' <summary>
    ''' Header rows get bold Tahoma on blue with the icon left-aligned and spaced; the two item
    ''' styles share a border and differ only in background, which produces the stripes.
    ''' </summary>
    Private Sub CreateStyles()
        Me._headerStyle = Me.fg.Styles.Add("HeaderStyle")
        Me._itemStyleA = Me.fg.Styles.Add("ItemStyleA")
        Me._itemStyleB = Me.fg.Styles.Add("ItemStyleB")

        With Me._headerStyle
            .BackColor = Color.FromArgb(191, 219, 255)
            .Font = New Font("Tahoma", 8, FontStyle.Bold)
            .ForeColor = Color.FromArgb(21, 66, 139)
            .ImageAlign = ImageAlignEnum.LeftCenter
            .ImageSpacing = 5
        End With

        With Me._itemStyleA
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = CType(1, BorderDirEnum)
            .Border.Style = CType(7, BorderStyleEnum)
            .Border.Width = 1
        End With

        With Me._itemStyleB
            .BackColor = Color.AliceBlue
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = CType(1, BorderDirEnum)
            .Border.Style = CType(7, BorderStyleEnum)
            .Border.Width = 1
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking any row, header or party, raises ShowPartiesTab with the grid as sender; no
    ''' row information is passed on.
    ''' </summary>
    Private Sub fg_DoubleClick(sender As Object, e As EventArgs) Handles fg.DoubleClick
        RaiseEvent ShowPartiesTab(sender, EventArgs.Empty)
    End Sub

    Private Sub fg_RowColChange(sender As Object, e As EventArgs) Handles fg.RowColChange

    End Sub
End Class
