' Shows one part of a case party as rows in the grid fg. That part is either a single party
' property (driver's licence, DOB, family code, inmate ID, DOD, law firm) or a collection (case or
' party addresses, phones, alternate names, relationships, attributes, emails or attorneys). The
' constructor fixes the mode through either a property name or a collection System.Type, and
' almost every method branches on those two values. Assigning CaseParty resolves the party and
' case into WithEvents fields, whose child added, removed or changed events either rebuild the
' grid through LoadFG or refresh one matching row. Each row's UserData holds the business object
' behind it, and the StartEdit, BeforeEdit, AfterEdit and KeyDown handlers read it to pick an
' editor and decide what to save. Attorney rows add a context menu and a tree of email rows, and
' header column drags are passed on through ColumnResized.
Imports C1.Win
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports System.Text
Imports FENRIZALib
Imports Infragistics.Win
Public Class ucCasePartyChildCollection
    Inherits FENRIZA.DradaNo.FENRIZAUserControl
    ''' <summary>
    ''' Signature of ColumnResized. width is the pixel width worked out in
    ''' fgHeader_AfterResizeColumn and column is the index of the dragged header column.
    ''' </summary>
    Public Delegate Sub ColumnResizedEventHandler(ByVal width As Integer, ByVal column As Integer)

#Region " Private Class Members "
    ''' <summary>
    ''' The case party being shown. Its ChildAdded, ChildRemoved and ChildChanged handlers keep the
    ''' grid in step for collections the case party owns: case addresses, attributes and case
    ''' emails.
    ''' </summary>
    Private WithEvents _caseparty As cCaseParty = Nothing
    ''' <summary>
    ''' Filled by SetParty with either the case party's own Party or a separately loaded original
    ''' party record. Being WithEvents, each assignment moves the party-level child and property
    ''' handlers to the new object.
    ''' </summary>
    Private WithEvents _party As cParty = Nothing
    ''' <summary>
    ''' Attorney case party behind the selected row. fg_SelChange and fg_AfterEdit set it.
    ''' InitializeAttorneyEditor, the Delete and lookup keys, and the context menu permission checks
    ''' read it.
    ''' </summary>
    Private WithEvents _currentAttorney As cCaseParty = Nothing
    ''' <summary>
    ''' Parent case, resolved in SetCase. Its child events reload the grid, refresh single attorney
    ''' rows and reset the cached related-party combo list.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    ''' <summary>
    ''' Named grid styles built once in CreateStyles. The two item styles alternate row by row, and
    ''' the two add-attorney styles mark the placeholder row.
    ''' </summary>
    Private _headerStyle As C1.Win.C1FlexGrid.CellStyle
    Private _itemStyleA As C1.Win.C1FlexGrid.CellStyle
    Private _itemStyleB As C1.Win.C1FlexGrid.CellStyle
    Private _addAttorneyA As C1.Win.C1FlexGrid.CellStyle
    Private _addAttorneyB As C1.Win.C1FlexGrid.CellStyle
    Private WithEvents _currentCaseParty As cCaseParty
#End Region

#Region " Private Control Specific Members "
    ''' <summary>
    ''' While True, fg_SelChange ignores selection changes, so CurrentAttorney is not overwritten.
    ''' </summary>
    Private _loading As Boolean
#End Region
    ''' <summary>
    ''' Cell editor the grid uses for the PartyDetail column of attorney rows.
    ''' InitializeAttorneyEditor reconfigures it before every edit, and fg_AfterEdit reads its
    ''' Value, a PartyID, back as the chosen attorney.
    ''' </summary>
    Private WithEvents ttbCourtAttorneyAndJudgeEditor As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    ''' <summary>
    ''' Name-type lookups, loaded only by the type-based constructor when the collection is
    ''' cPartyNames. DisplayPartyNames turns name type codes into descriptions with it and writes an
    ''' empty Type when it is Nothing.
    ''' </summary>
    Private partynametypelookups As cLookups = Nothing

#Region " Public Class Members "
    ''' <summary>
    ''' Raised with the case party as sender once an attorney delete, add, activation, deactivation
    ''' or primary change has been applied and the case saved.
    ''' </summary>
    Public Event AttorneyChanged As EventHandler
    ''' <summary>
    ''' The members serve as fg column indexes 0, 1 and 2, while rows are filled through the column
    ''' names PartyDetail, Type and OtherInformation. The enum order must therefore match the grid's
    ''' column order. fg_BeforeEdit and fg_AfterEdit also test relationship rows with the literal
    ''' indexes 0 and 1.
    ''' </summary>
    Public Enum GridColumns
        PartyDetail
        PartyType
        OtherInfomration
    End Enum
#End Region

#Region " Private Class Members "
    ''' <summary>
    ''' Position given by the host. Only the value 0 matters: the Index setter shows the column
    ''' header panel for it, and LoadFG adds 20 pixels of height for it.
    ''' </summary>
    Private _index As Integer = -1
    ''' <summary>
    ''' Collection type passed to the second constructor. Nothing means single-property mode, where
    ''' _propertyName picks what is shown.
    ''' </summary>
    Private _fenrizaType As System.Type = Nothing
    ''' <summary>
    ''' Set only by the first constructor. It selects one of DriversLicenseNumber, DOB, FamilyCode,
    ''' InmateID, DOD or LawFirm, and _party_PropertyChanged compares incoming property names
    ''' against it.
    ''' </summary>
    Private _propertyName As String = String.Empty
    Private disposeparty As Boolean = False
    Private _controlInitailized As Boolean = False
    ''' <summary>
    ''' Cache for GetCasePartyComboBox, where an empty string means rebuild on next use. It is
    ''' cleared when CaseParty is assigned, when a case party is removed from the case, and by
    ''' RefreshRelatedDropDown.
    ''' </summary>
    Private _casepartycombolist As String = String.Empty
    ''' <summary>
    ''' The check box, date box and text box below are reused as attribute-row editors. fg_StartEdit
    ''' picks one by the attribute's ObjectType, and fg_AfterEdit reads the value back from the same
    ''' one.
    ''' </summary>
    Private editorCheckBox As CheckBox = New CheckBox
    Private editorDatePicker As FENRIZA.GalsaLix.CourtDateBox = New FENRIZA.GalsaLix.CourtDateBox
    Private editorTextBox As System.Windows.Forms.TextBox = New TextBox
    ''' <summary>
    ''' True only while fg_AfterEdit is creating and saving a new attorney case party; the Finally
    ''' block resets it even when that fails.
    ''' </summary>
    Private _AddingAttorney As Boolean = False
#End Region

#Region " Public Contructors "
    ''' <summary>
    ''' 8/7/2008 - added child property instead of the whole object
    ''' </summary>
    ''' <param name="pcaseparty"></param>
    ''' <param name="pPropertyName"></param>
    Public Sub New(ByVal pcaseparty As cCaseParty, ByVal pPropertyName As String)
        ' InitializeComponent must run first so fg exists for CreateStyles. _propertyName is
        ' stored before the CaseParty assignment because that setter calls LoadFG, which
        ' dispatches on PropertyName. _fenrizaType stays Nothing, so this constructor always gives
        ' single-property mode.
        Me.InitializeComponent()
        Me._propertyName = pPropertyName
        Me.CreateStyles()
        ' The header panel starts hidden because the Index setter only adds or removes 20 pixels
        ' when visibility actually flips; a known starting state keeps those adjustments balanced.
        Me.pnlGridCols.Visible = False
        Me.CaseParty = pcaseparty
        ' The Edit Attorney Info menu button appears only when the current user's rights allow
        ' EditCaseParty_ATT.
        Me.btnEditAttorneyInfo.Visible = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_ATT")
    End Sub

    ''' <summary>
    ''' can handle both single and collection of the fenriza types
    ''' </summary>
    ''' <param name="pcaseParty"></param>
    ''' <param name="theType"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pcaseParty As cCaseParty, ByVal theType As System.Type)
        ' Builds the collection mode. _fenrizaType must be set before anything reads
        ' FENRIZACollectionTypeName or FENRIZASingleType, both of which derive from it.
        Me.InitializeComponent()
        Me._fenrizaType = theType
        Me.CreateStyles()
        Me.pnlGridCols.Visible = False

        ' The name-type lookups are fetched once here rather than for every row. They must be
        ' loaded before the CaseParty assignment below, which runs LoadFG and so
        ' DisplayPartyNames.
        If FENRIZACollectionTypeName = "cPartyNames" Then
            partynametypelookups = CourtGlobal.Globals.Lookups.GetLookups("PartyNameType", "", "")
        End If

        Me.CaseParty = pcaseParty
        Me.btnEditAttorneyInfo.Visible = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("EditCaseParty_ATT")
    End Sub
#End Region

#Region " Property Routines "
    Public Event ColumnResized As ColumnResizedEventHandler

    ''' <summary>
    ''' Setting 0 shows pnlGridCols and grows the control by 20 pixels; any other value hides it and
    ''' shrinks by 20. For example, a 60 pixel control given Index 0 becomes 80, and later given 3
    ''' returns to 60. Repeating the same kind of value changes nothing.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return Me._index
        End Get
        Set(ByVal Value As Integer)
            Me._index = Value
            If (Me._index = 0) Then
                If (Me.pnlGridCols.Visible = False) Then
                    Me.pnlGridCols.Visible = True
                    Me.Height = Me.Height + 20
                End If
            Else
                If (Me.pnlGridCols.Visible = True) Then
                    Me.pnlGridCols.Visible = False
                    Me.Height = Me.Height - 20
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Walks CaseParty, then ParentCaseParties, then ParentCase. Returns Nothing when the case
    ''' party is not in a case collection, so callers that dereference it need a case-backed case
    ''' party.
    ''' </summary>
    Public ReadOnly Property CaseObject() As cCase
        Get
            If CaseParty IsNot Nothing AndAlso CaseParty.ParentCaseParties IsNot Nothing Then
                Return CaseParty.ParentCaseParties.ParentCase
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Finds the definition of this party's type code. It first searches the case type's list by
    ''' court type ID and code. If that finds nothing, it takes the first court-type entry with
    ''' CaseTypeID 0 and the same code. It returns Nothing when neither matches or when there is no
    ''' case. fg_KeyDown and fg_AfterEdit read FilingParty and RespondingParty from the result.
    ''' </summary>
    Public ReadOnly Property CasePartyType() As cCasePartyType
        Get
            Dim cpt As cCasePartyType = Nothing
            If CaseObject IsNot Nothing Then
                If CaseObject.CaseType IsNot Nothing Then
                    If CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                        cpt = CaseObject.CaseType.CasePartyTypes.GetByCourtTypeIDCasePartyType(CaseObject.CourtTypeID, CaseParty.CasePartyType)
                    End If
                End If
                If cpt Is Nothing AndAlso CaseObject.CourtType IsNot Nothing Then
                    If CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                        cpt = (From x As cCasePartyType In CaseObject.CourtType.CasePartyTypes
                               Where
                               x.CaseTypeID = 0 AndAlso _
                               x.CasePartyType = CaseParty.CasePartyType).FirstOrDefault
                    End If
                End If
            End If
            Return cpt
        End Get
    End Property

    ''' <summary>
    ''' The setter's order matters. The old party and case are dropped, then SetParty and SetCase
    ''' resolve the new ones, and only then does LoadFG run, because the Display routines read Party
    ''' and CaseObject. WithEvents fields move their event handlers to the new objects on
    ''' assignment.
    ''' </summary>
    Public Property CaseParty() As cCaseParty
        Get
            Return Me._caseparty
        End Get
        Set(ByVal value As cCaseParty)
            Me._caseparty = value
            ' disposeparty starts False, so by default the previous party is only released, not
            ' disposed.
            If disposeparty = True Then
                Me._party.Dispose()
            End If
            Me._party = Nothing
            ' SetCase fills _case only when it is Nothing, so it is cleared here to force a fresh
            ' lookup for the new case party.
            Me._case = Nothing
            Me.SetParty()
            Me.SetCase()
            Me.LoadFG()
            Me._casepartycombolist = String.Empty
            ' LoadFG has already picked a row; resetting to -1 leaves the freshly assigned control
            ' with no selection.
            Me.fg.Row = -1
        End Set
    End Property

    Private Property CurrentAttorney() As cCaseParty
        Get
            Return Me._currentAttorney
        End Get
        Set(ByVal value As cCaseParty)
            Me._currentAttorney = value
        End Set
    End Property

    Public ReadOnly Property FENRIZACollectionType() As System.Type
        Get
            Return Me._fenrizaType
        End Get
    End Property

    ''' <summary>
    ''' Maps the collection type's name to the item type whose instances arrive in child events. The
    ''' handlers compare an item's runtime type name with FENRIZASingleTypeName to decide whether a
    ''' change concerns this control. Attorney mode maps cCaseParty to itself. An unknown or missing
    ''' collection type gives Nothing.
    ''' </summary>
    Public ReadOnly Property FENRIZASingleType() As System.Type
        Get
            Dim bsc As System.Type = Nothing

            Select Case Me.FENRIZACollectionTypeName
                Case GetType(cCasePartyAddresses).Name
                    bsc = GetType(cCasePartyAddress)
                Case GetType(cPartyAddresses).Name
                    bsc = GetType(cPartyAddress)
                Case GetType(cCaseParty).Name
                    bsc = GetType(cCaseParty)
                Case GetType(cPartyPhones).Name
                    bsc = GetType(cPartyPhone)
                Case GetType(cPartyNames).Name
                    bsc = GetType(cPartyName)
                Case GetType(cPartyRelationships).Name
                    bsc = GetType(cPartyRelationship)
                Case GetType(cCasePartyAttributes).Name
                    bsc = GetType(cCasePartyAttribute)
                Case GetType(cCasePartyEmailAddresss).Name
                    bsc = GetType(cCasePartyEmailAddress)
            End Select

            Return bsc
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string in single-property mode. No runtime type name is empty, so the
    ''' child-added, removed and changed type tests never match in that mode.
    ''' </summary>
    Public ReadOnly Property FENRIZASingleTypeName() As String
        Get
            Dim tp As System.Type = Me.FENRIZASingleType
            Dim tpn As String = String.Empty
            If tp IsNot Nothing Then
                tpn = tp.Name
            End If
            tp = Nothing
            Return tpn
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string when no collection type was given, which is what the single-property
    ''' checks rely on.
    ''' </summary>
    Public ReadOnly Property FENRIZACollectionTypeName() As String
        Get
            Dim s As System.Type
            Dim cln As String = String.Empty
            s = Me.FENRIZACollectionType
            If s IsNot Nothing Then
                cln = s.Name
            End If
            Return cln
        End Get
    End Property

    Public ReadOnly Property PropertyName() As String
        Get
            Return Me._propertyName
        End Get
    End Property
#End Region

#Region " Private Property Routines "
    ''' <summary>
    ''' Leaves an already resolved case alone; the CaseParty setter clears _case first so each new
    ''' case party re-resolves.
    ''' </summary>
    Private Sub SetCase()
        If Me._case Is Nothing Then
            If Me.CaseParty IsNot Nothing AndAlso Me.CaseParty.ParentCaseParties IsNot Nothing Then
                Me._case = Me.CaseParty.ParentCaseParties.ParentCase
            Else
                Me._case = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' For sealed, expunged or confidential case parties, SetParty loads the original party record
    ''' from the database instead of the case party's Party. That happens only if the user holds the
    ''' matching view right and OriginalPartyID is positive. In every other case, including a
    ''' missing right, it falls back to CaseParty.Party.
    ''' </summary>
    Private Sub SetParty()
        If Me.CaseParty IsNot Nothing Then
            Dim isSealed As Boolean = CaseParty.IsSealed
            Dim isExpunged As Boolean = CaseParty.IsExpunged
            Dim isConfidential As Boolean = CaseParty.IsConfidential
            ' The first true flag picks the right. A party that is both sealed and confidential
            ' needs only AllowViewSealedParty.
            Dim right As String = If(isSealed, "AllowViewSealedParty", If(isExpunged, "AllowViewExpungedParty", If(isConfidential, "AllowViewConfidentialParty", "")))
            Dim origPartyID As Integer = CaseParty.OriginalPartyID

            If isSealed OrElse isExpunged OrElse isConfidential Then
                If Not String.IsNullOrEmpty(right) AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess(right) AndAlso origPartyID > 0 Then
                    Me._party = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                    Me._party.Load(origPartyID)
                End If
            End If

            ' The CaseParty setter cleared _party before this call, so Party is still Nothing here
            ' unless the branch above loaded an original party.
            If Party Is Nothing Then
                Me._party = Me.CaseParty.Party
            End If
        Else
            Me._party = Nothing
        End If
    End Sub

    Private ReadOnly Property Party() As cParty
        Get
            Return Me._party
        End Get
    End Property
#End Region

#Region " Private Event Handlers "
    ''' <summary>
    ''' Rebuilds the whole grid only when the added child is this control's item type. For example,
    ''' a new cCasePartyAddress reloads the CASE PARTY ADDRESS control and leaves the phone list
    ''' alone.
    ''' </summary>
    Private Sub _caseparty_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _caseparty.ChildAdded
        If e.ItemAdded IsNot Nothing Then
            If e.ItemAdded.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If
        End If
    End Sub

    Private Sub _caseparty_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _caseparty.ChildRemoved
        If e.ItemRemoved IsNot Nothing Then
            If e.ItemRemoved.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the row to refresh in one of two ways: a base item whose ID equals the changed item's
    ''' ID, or an attribute row whose FieldName equals the changed property name. The loop does not
    ''' stop early, so the last match wins. Only case addresses, attributes and case emails get a
    ''' row refresh here. It needs at least one row below the fixed rows.
    ''' </summary>
    Private Sub _caseparty_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _caseparty.ChildChanged
        If e.Item IsNot Nothing Then
            If Me.fg.Rows.Count > Me.fg.Rows.Fixed AndAlso e.Item.GetType.Name = Me.FENRIZASingleTypeName Then
                Dim singleRow As C1.Win.C1FlexGrid.Row = Nothing
                For i As Integer = 0 To Me.fg.Rows.Count - 1
                    If TypeOf Me.fg.Rows(i).UserData Is FENRIZA.SharedRemoting.FENRIZABaseClassItem AndAlso _
                    DirectCast(Me.fg.Rows(i).UserData, FENRIZA.SharedRemoting.FENRIZABaseClassItem).ID = e.Item.ID Then
                        singleRow = Me.fg.Rows(i)
                    ElseIf TypeOf (Me.fg.Rows(i).UserData) Is cAttribute AndAlso _
                    TryCast(Me.fg.Rows(i).UserData, cAttribute).FieldName = e.PropertyName Then
                        singleRow = Me.fg.Rows(i)
                    End If
                Next

                If singleRow IsNot Nothing Then
                    Select Case Me.FENRIZACollectionTypeName
                        Case GetType(cCasePartyAddresses).Name
                            RefreshCaseAddresses(singleRow)
                        Case GetType(cCasePartyAttributes).Name
                            Me.RefreshCasePartyAttributes(singleRow)
                        Case GetType(cCasePartyEmailAddresss).Name
                            Me.RefreshPartyEmail(singleRow)
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the case party handler, but for collections the party itself owns, such as
    ''' phones, party addresses and names.
    ''' </summary>
    Private Sub _party_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _party.ChildAdded
        If e.ItemAdded IsNot Nothing Then
            If e.ItemAdded.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the matching row for party addresses, phones, names or relationships in place. In
    ''' case address mode, a ModifyDate change on a party address triggers a full reload instead.
    ''' DisplayCaseAddresses checks each case address's PartyAddress and shows only the first
    ''' qualifying one after sorting by ModifyDate, so a reload can change which row appears.
    ''' </summary>
    Private Sub _party_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _party.ChildChanged
        If e.Item IsNot Nothing Then
            If e.Item.GetType.Name = Me.FENRIZASingleTypeName Then
                Dim singleRow As C1.Win.C1FlexGrid.Row = Nothing
                For i As Integer = 0 To Me.fg.Rows.Count - 1
                    If TypeOf Me.fg.Rows(i).UserData Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then
                        If DirectCast(Me.fg.Rows(i).UserData, FENRIZA.SharedRemoting.FENRIZABaseClassItem).ID = e.Item.ID Then
                            singleRow = Me.fg.Rows(i)
                        End If
                    End If
                Next

                If singleRow IsNot Nothing Then
                    Select Case Me.FENRIZACollectionTypeName
                        Case GetType(cPartyAddresses).Name
                            RefreshPartyAddresses(singleRow)
                        Case GetType(cPartyPhones).Name
                            RefreshPartyPhoneNumbers(singleRow)
                        Case GetType(cPartyNames).Name
                            RefreshPartyNames(singleRow)
                        Case GetType(cPartyRelationships).Name
                            RefreshRelatedParties(singleRow)
                    End Select
                End If
            ElseIf e.Item.GetType.Name = GetType(cPartyAddress).Name AndAlso Me.FENRIZASingleTypeName = GetType(cCasePartyAddress).Name AndAlso e.PropertyName = "ModifyDate" Then
                LoadFG()
            End If
        End If
    End Sub

    Private Sub _party_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _party.ChildRemoved
        If e.ItemRemoved IsNot Nothing Then
            If e.ItemRemoved.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If
        End If
    End Sub

    Private Sub _party_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _party.PropertyChanged
        ' Reacts only to the property this control shows, or to ModifyDate, and only when a data
        ' row exists. In single-property mode the one data row sits directly below the fixed rows.
        If (e.PropertyName = Me.PropertyName OrElse e.PropertyName = "ModifyDate") AndAlso Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            Dim singleRow As C1.Win.C1FlexGrid.Row = Nothing
            ' The sender is used only for the PartyID row search below. The Refresh routines read
            ' their text from Me.Party.
            Dim party As cParty = TryCast(sender, cParty)
            If Me.PropertyName.Length > 0 Then
                singleRow = Me.fg.Rows(Me.fg.Rows.Fixed)
            Else
                For i As Integer = 0 To Me.fg.Rows.Count - 1
                    If party IsNot Nothing AndAlso TypeOf Me.fg.Rows(i).UserData Is cParty AndAlso _
                    DirectCast(Me.fg.Rows(i).UserData, cParty).PartyID = party.PartyID Then
                        singleRow = Me.fg.Rows(i)
                    End If
                Next
            End If

            If singleRow IsNot Nothing Then
                ' Dispatch is by PropertyName. LawFirm has no case here, so that row changes only
                ' on a full LoadFG.
                Select Case Me.PropertyName
                    Case "DriversLicenseNumber"
                        RefreshDLNumber(singleRow, party.ModifyDate, party.DriversLicenseNumber)
                    Case "DOB"
                        RefreshDOB(singleRow, party.ModifyDate, party.DOB)
                    Case "FamilyCode"
                        RefreshFamilyCode(singleRow, party.ModifyDate, party.FamilyCode)
                    Case "InmateID"
                        Me.RefreshOtherInformation(singleRow, party.ModifyDate, party.InmateID)
                    Case "DOD"
                        Me.RefreshDOD(singleRow, party.ModifyDate, party.DOD)
                End Select
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reloads when the removed item is this control's item type. Removing any case party also
    ''' clears the related-party combo cache, so the next relationship dropdown no longer lists it.
    ''' </summary>
    Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved
        If e.ItemRemoved IsNot Nothing Then
            If e.ItemRemoved.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If

            ' only case party children have a direct effect on other groups
            If TypeOf (e.ItemRemoved) Is cCaseParty Then
                Me._casepartycombolist = String.Empty
            End If

        End If
    End Sub

    Private Sub _case_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded
        ' Added relationships and case parties are filtered out before the type test, so this
        ' handler never reloads attorney mode. fg_AfterEdit reloads the grid itself after adding
        ' an attorney.
        If e.ItemAdded IsNot Nothing AndAlso TypeOf e.ItemAdded IsNot cCasePartyRelationship AndAlso TypeOf e.ItemAdded IsNot cCaseParty Then
            If e.ItemAdded.GetType.Name = Me.FENRIZASingleTypeName Then
                Me.LoadFG()
            End If

            ' only case party children have a direct effect on other groups
            If TypeOf (e.ItemAdded) Is cCaseParty Then
                Me._casepartycombolist = String.Empty
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only case party changes matter here. In attorney mode the matching attorney row's text is
    ''' rewritten in place, which keeps the tree's collapsed state and its email child rows.
    ''' </summary>
    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged

        If e.Item IsNot Nothing AndAlso e.Item.GetType.Name = GetType(cCaseParty).Name Then
            Dim singleRow As C1.Win.C1FlexGrid.Row = Nothing
            For i As Integer = 0 To Me.fg.Rows.Count - 1
                If TypeOf Me.fg.Rows(i).UserData Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then
                    If DirectCast(Me.fg.Rows(i).UserData, FENRIZA.SharedRemoting.FENRIZABaseClassItem).ID = e.Item.ID Then
                        singleRow = Me.fg.Rows(i)
                    End If
                End If
            Next

            If singleRow IsNot Nothing AndAlso Me.FENRIZACollectionTypeName = GetType(cCaseParty).Name Then
                Me.RefreshPartyAttorneys(singleRow)

            End If

        End If

    End Sub
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Registers five named styles on fg. Both item styles share a dotted horizontal border and
    ''' differ only in background, white against AliceBlue. The add-attorney styles use a silver
    ''' regular font so the placeholder row reads as a prompt.
    ''' </summary>
    Private Sub CreateStyles()
        Me._headerStyle = Me.fg.Styles.Add("HeaderStyle")
        Me._itemStyleA = Me.fg.Styles.Add("ItemStyleA")
        Me._itemStyleB = Me.fg.Styles.Add("ItemStyleB")
        Me._addAttorneyA = Me.fg.Styles.Add("AddAttorneyA")
        Me._addAttorneyB = Me.fg.Styles.Add("AddAttorneyB")

        ' This reads FENRIZASingleType, which depends on _fenrizaType. The type-based
        ' constructor therefore sets _fenrizaType before calling CreateStyles. The property-name
        ' constructor leaves it Nothing, so no attorney combo is set there.
        If FENRIZASingleType Is GetType(cCaseParty) Then
            ' Attorney rows edit their subtype through this column's combo, a cached
            ' pipe-separated list of subtype descriptions.
            Me.fg.Cols(GridColumns.PartyType).ComboList = Me.AttorneyTypeComboList
        End If

        With Me._headerStyle
            .Font = New Font("Tahoma", 8.0!, FontStyle.Bold)
            .ForeColor = Color.FromArgb(21, 66, 139)
            .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.LeftCenter
            .ImageSpacing = 5
            .BackgroundImage = My.Resources.gridPartiesHeader
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.TileStretch
        End With

        With Me._itemStyleA
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
            .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

        With Me._itemStyleB
            .BackColor = Color.AliceBlue
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
            .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

        With Me._addAttorneyA
            .Font = New Font("Tahoma", 8.0!, FontStyle.Regular)
            .ForeColor = Color.Silver
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
            .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

        With Me._addAttorneyB
            .Font = New Font("Tahoma", 8.0!, FontStyle.Regular)
            .ForeColor = Color.Silver
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
            .Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
    End Sub

    ''' <summary>
    ''' True when the grid is missing or being or already disposed. Loaders and refreshers check it
    ''' first, so events that arrive during teardown do not touch a dead grid.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return Me.fg Is Nothing OrElse Me.fg.IsDisposed OrElse Me.fg.Disposing
    End Function

    ''' <summary>
    ''' Treats header rows and anything past the end as out of range. With one fixed row and Count
    ''' 3, indexes 0 and 3 are out, and 1 and 2 are valid data rows.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Me.fg Is Nothing OrElse index < Me.fg.Rows.Fixed OrElse Not index < Me.fg.Rows.Count
    End Function

    ''' <summary>
    ''' Detaches every row's UserData, fixed rows included, before truncating to the fixed rows, so
    ''' removed rows hold no business objects.
    ''' </summary>
    Private Sub ClearFG()
        If BugOff() Then Exit Sub

        For i As Integer = 0 To Me.fg.Rows.Count - 1
            Me.fg.Rows(i).UserData = Nothing
        Next
        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Sets the group box caption and icon for the mode exactly once. LoadFG calls it on every
    ''' reload, and the flag makes later calls return at once. A property name that is not listed
    ''' keeps the designer caption.
    ''' </summary>
    Private Sub InitializeControl()
        If Me._controlInitailized = True Then
            Exit Sub
        End If

        If Me.FENRIZACollectionType Is Nothing Then ' no  collection defined, must be single and will not support command bar

            Select Case Me.PropertyName
                Case "DriversLicenseNumber"
                    Me.ugbPartyType.Text = "DRIVERS LICENSE NUMBER"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.D6_16
                Case "DOB"
                    Me.ugbPartyType.Text = "DOB"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.Calendar2_16
                Case "FamilyCode"
                    Me.ugbPartyType.Text = "FAMILY ID"
                    Me.ugbPartyType.HeaderAppearance.Image = Nothing
                Case "InmateID"
                    Me.ugbPartyType.Text = "OTHER"
                    Me.ugbPartyType.HeaderAppearance.Image = Nothing
                Case "DOD"
                    Me.ugbPartyType.Text = "DOD"
                    Me.ugbPartyType.HeaderAppearance.Image = Nothing
                Case "LawFirm"
                    Me.ugbPartyType.Text = "LAW FIRM"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_other_16
            End Select

        Else

            Select Case Me.FENRIZACollectionType.Name
                Case GetType(cCasePartyAddresses).Name
                    Me.ugbPartyType.Text = "CASE PARTY ADDRESS"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_home_16
                Case GetType(cPartyAddresses).Name
                    Me.ugbPartyType.Text = "PARTY ADDRESSES"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_home_16
                Case GetType(cCaseParty).Name
                    Me.ugbPartyType.Text = "ATTORNEYS"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_attorney_16
                Case GetType(cPartyPhones).Name
                    Me.ugbPartyType.Text = "PARTY PHONE NUMBERS"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_phone_16
                Case GetType(cPartyNames).Name
                    Me.ugbPartyType.Text = "AKA's"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_other_16
                Case GetType(cPartyRelationships).Name
                    Me.ugbPartyType.Text = "RELATIONSHIPS"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.UserGroupHome_16
                Case GetType(cCasePartyAttributes).Name
                    Me.ugbPartyType.Text = "ATTRIBUTES"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_other_16
                Case GetType(cCasePartyEmailAddresss).Name
                    Me.ugbPartyType.Text = "CASE EMAIL ADDRESSES"
                    Me.ugbPartyType.HeaderAppearance.Image = My.Resources.party_home_16
            End Select

        End If

        Me._controlInitailized = True
    End Sub

    ''' <summary>
    ''' Central rebuild: remember the selected row index, clear, add rows through the one Display
    ''' routine for the mode, resize the control, then restore the selection.
    ''' </summary>
    Public Sub LoadFG()
        If BugOff() Then Exit Sub

        Me.InitializeControl()

        ' lets preserve the active row so that re-adding parties is more streamline
        Dim i As Integer = Me.fg.Row
        Me.ClearFG()
        If Me.CaseParty IsNot Nothing Then
            If Me.FENRIZACollectionType Is Nothing Then ' no  collection defined, must be single and will not support command bar
                Select Case Me.PropertyName
                    Case "DriversLicenseNumber"
                        Me.DisplayDLNumber()
                    Case "DOB"
                        Me.DisplayDOB()
                    Case "FamilyCode"
                        Me.DisplayFamilyCode()
                    Case "InmateID"
                        Me.DisplayOtherInformation()
                    Case "DOD"
                        Me.DisplayDOD()
                    Case "LawFirm"
                        Me.DisplayLawFirm()
                End Select
            Else
                Select Case Me.FENRIZACollectionType.Name
                    Case GetType(cCasePartyAddresses).Name
                        Me.DisplayCaseAddresses()
                    Case GetType(cPartyAddresses).Name
                        Me.DisplayPartyAddresses()
                    Case GetType(cCaseParty).Name
                        Me.DisplayPartyAttorneys()
                    Case GetType(cPartyPhones).Name
                        Me.DisplayPartyPhoneNumbers()
                    Case GetType(cPartyNames).Name
                        Me.DisplayPartyNames()
                    Case GetType(cPartyRelationships).Name
                        Me.DisplayRelatedParties()
                    Case GetType(cCasePartyAttributes).Name
                        Me.DisplayCasePartyAttributes()
                    Case GetType(cCasePartyEmailAddresss).Name
                        Me.DisplayCasePartyEmails()
                End Select
            End If
        End If
        ' Height is 20 pixels per row plus one extra row's worth, 17 pixels of chrome, and 20 more
        ' while the header panel shows. With one fixed and two data rows at Index 0:
        ' (3+1)*20+17+20 = 117. At any other Index: 97.
        Me.Height = ((Me.fg.Rows.Count + 1) * 20) + 17 + If(Me.Index = 0, 20, 0)
        Me.fg.Row = -1 ' prevent the default selection row to be row 0
        ' The old index is reused only if it still exists. If row 4 was selected and the reload
        ' leaves 3 rows, selection falls back to the first row after the fixed rows.
        If (i >= 0) AndAlso (i < Me.fg.Rows.Count) Then
            Me.fg.Row = i
        ElseIf Me.fg.Rows.Count >= 1 AndAlso Me.fg.Rows.Count >= Me.fg.Rows.Fixed Then
            Me.fg.Row = Me.fg.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Index-based entry point that checks range and grid state before handing over to the row
    ''' overload.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.BugOff OrElse Me.IndexOutOfRange(index) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        If r IsNot Nothing Then
            Me.RefreshRow(r)
        End If
        r = Nothing
    End Sub

    ''' <summary>
    ''' Dispatches on the same mode values as LoadFG and calls the matching Display routine; those
    ''' routines add rows, they do not rewrite the given one.
    ''' </summary>
    Private Sub RefreshRow(ByVal row As C1.Win.C1FlexGrid.Row)
        If Me.BugOff OrElse row Is Nothing Then Exit Sub

        If Me.FENRIZACollectionType Is Nothing Then ' no  collection defined, must be single and will not support command bar

            Select Case Me.PropertyName
                Case "DriversLicenseNumber"
                    Me.DisplayDLNumber()
                Case "DOB"
                    Me.DisplayDOB()
                Case "FamilyCode"
                    Me.DisplayFamilyCode()
                Case "InmateID"
                    Me.DisplayOtherInformation()
                Case "DOD"
                    Me.DisplayDOD()
            End Select
        Else
            Select Case Me.FENRIZACollectionType.Name
                Case GetType(cCasePartyAddresses).Name
                    Me.DisplayCaseAddresses()
                Case GetType(cPartyAddresses).Name
                    Me.DisplayPartyAddresses()
                Case GetType(cCaseParty).Name
                    Me.DisplayPartyAttorneys()
                Case GetType(cPartyPhones).Name
                    Me.DisplayPartyPhoneNumbers()
                Case GetType(cPartyNames).Name
                    Me.DisplayPartyNames()
                Case GetType(cPartyEMail).Name
                    Me.DisplayCasePartyEmails()
                Case GetType(cPartyRelationships).Name
                    Me.DisplayRelatedParties()
                Case GetType(cCasePartyEmailAddresss).Name
                    Me.DisplayCasePartyEmails()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Lists every name except the primary one, alternating styles with a 0/1 toggle. The rows are
    ''' read-only because names are edited elsewhere.
    ''' </summary>
    Private Sub DisplayPartyNames()
        Dim index As Integer = 0
        Dim r As C1.Win.C1FlexGrid.Row

        If Me.Party IsNot Nothing Then
            For Each nam As cPartyName In Me.Party.PartyNames
                ' The primary name is left out because the party's main display shows it.
                If nam.PartyNameType <> PartyNameType.Primary Then
                    r = Me.fg.Rows.Add
                    r.UserData = nam
                    If index = 0 Then
                        r.Style = Me._itemStyleA
                        index = 1
                    Else
                        r.Style = Me._itemStyleB
                        index = 0
                    End If
                    r("PartyDetail") = nam.DisplayName
                    If Me.partynametypelookups IsNot Nothing AndAlso _
                        Me.partynametypelookups.GetByCodeLookupGroup(nam.PartyNameType.ToString, "PartyNameType") IsNot Nothing Then
                        r("Type") = Me.partynametypelookups.GetByCodeLookupGroup(nam.PartyNameType.ToString, "PartyNameType").Description
                    Else
                        r("Type") = String.Empty
                    End If
                    r("OtherInformation") = "(Modified " & nam.ModifyDate.ToString & " By " & nam.ModifiedByDisplayName & ")"

                    r.AllowEditing = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Requires the case party to sit in a parent collection. Date.MinValue means no DOB is
    ''' recorded and shows as a blank cell.
    ''' </summary>
    Private Sub DisplayDOB()
        If Me.Party IsNot Nothing AndAlso CaseParty.ParentCollection IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.Style = Me._itemStyleA
            If Me.Party.DOB = Date.MinValue Then
                r("PartyDetail") = ""
            Else
                r("PartyDetail") = Me.Party.DOB.ToShortDateString
            End If
            r("OtherInformation") = "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")"
            r.AllowEditing = False

            If Not CaseObject Is Nothing AndAlso CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Length >= 5 Then
                If String.Equals(CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Substring(0, 5), "CIVIL", StringComparison.CurrentCultureIgnoreCase) Then
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as DisplayDOB but without the parent collection check; Date.MinValue shows as
    ''' blank.
    ''' </summary>
    Private Sub DisplayDOD()
        If Me.Party IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.Style = Me._itemStyleA
            If Me.Party.DOD = Date.MinValue Then
                r("PartyDetail") = ""
            Else
                r("PartyDetail") = Me.Party.DOD.ToShortDateString
            End If
            r("OtherInformation") = "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")"
            r.AllowEditing = False
        End If
    End Sub

    ''' <summary>
    ''' Shows a row only for a party whose primary type is ATT and whose DefaultParentPartyID is
    ''' positive. The firm name comes from that parent party, and the modified text comes from
    ''' Party.
    ''' </summary>
    Private Sub DisplayLawFirm()
        If Not Me.CaseParty Is Nothing AndAlso Not Me.CaseParty.Party Is Nothing AndAlso Me.CaseParty.Party.PrimaryPartyType = "ATT" AndAlso _
        Me.CaseParty.Party.DefaultParentPartyID > 0 Then
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.Style = Me._itemStyleA
            r("PartyDetail") = Me.CaseParty.Party.DefaultParentParty.DisplayName
            r("OtherInformation") = "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")"
            r.AllowEditing = False
        End If
    End Sub

    ''' <summary>
    ''' Sorts case addresses newest first and shows just the first one that passes the checks; Exit
    ''' For stops after one row. With the UpdateOtherCasePartyAddresses setting off, only addresses
    ''' created within this case qualify. With it on, an address also qualifies when that right is
    ''' not defined at all or the user holds it. A confidential address additionally needs
    ''' ViewConfidentialAddress.
    ''' </summary>
    Private Sub DisplayCaseAddresses()
        If Me.CaseParty IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            Dim index As Integer = 0
            Me.CaseParty.CasePartyAddresses.Sort("ModifyDate DESC")
            For Each adr As cCasePartyAddress In Me.CaseParty.CasePartyAddresses
                If adr.PartyAddress IsNot Nothing Then
                    Dim isEditable As Boolean = False
                    If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
                        ' Example: in case 100, an address created within case 100 qualifies, one
                        ' created within case 200 does not. This line needs CaseObject, so the
                        ' case party must belong to a case.
                        isEditable = Me.CaseObject.CaseID = adr.PartyAddress.CreatedWithinCaseID
                    Else
                        isEditable = (Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses")) OrElse _
                        CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") OrElse _
                        Me.CaseObject.CaseID = adr.PartyAddress.CreatedWithinCaseID
                    End If

                    isEditable = isEditable AndAlso (Not adr.PartyAddress.Confidential OrElse (adr.PartyAddress.Confidential AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewConfidentialAddress")))
                    If isEditable Then
                        r = Me.fg.Rows.Add
                        r.UserData = adr
                        If index = 0 Then
                            r.Style = Me._itemStyleA
                            index = 1
                        Else
                            r.Style = Me._itemStyleB
                            index = 0
                        End If
                        r("PartyDetail") = adr.DisplayAddress.Trim
                        r("OtherInformation") = "(Modified " & adr.ModifyDate.ToString & " By " & adr.ModifiedByDisplayName & ")"
                        r.AllowEditing = False
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the same qualification rules as DisplayCaseAddresses but lists every qualifying
    ''' party address. Without a case nothing qualifies, so no rows appear.
    ''' </summary>
    Private Sub DisplayPartyAddresses()
        If Me.Party IsNot Nothing AndAlso CaseParty.ParentCollection IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            Dim index As Integer = 0
            Me.Party.PartyAddresses.Sort("ModifyDate DESC")


            For Each adr As cPartyAddress In Me.Party.PartyAddresses
                Dim isEditable As Boolean = False
                If CaseObject IsNot Nothing Then

                    If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
                        isEditable = Me.CaseObject.CaseID = adr.CreatedWithinCaseID
                    Else
                        isEditable = (Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses")) OrElse _
                        CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") OrElse _
                        Me.CaseObject.CaseID = adr.CreatedWithinCaseID
                    End If

                End If
                isEditable = isEditable AndAlso (Not adr.Confidential OrElse (adr.Confidential AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewConfidentialAddress")))

                If isEditable Then
                    r = Me.fg.Rows.Add
                    r.UserData = adr
                    If index = 0 Then
                        r.Style = Me._itemStyleA
                        index = 1
                    Else
                        r.Style = Me._itemStyleB
                        index = 0
                    End If
                    r("PartyDetail") = adr.DisplayAddress.Trim
                    ' Type reads like "MAILING (Confidential)". For a non-confidential address the
                    ' trailing space left by the empty second part is trimmed away.
                    r("Type") = String.Format("{0} {1}", adr.AddressType.Trim, IIf(adr.Confidential, "(Confidential)", "")).Trim
                    r("OtherInformation") = "(Modified " & adr.ModifyDate.ToString & " By " & adr.ModifiedByDisplayName & ")"
                    r.AllowEditing = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Formats the value as "(state) number", for example "(TX) 123". When both parts are blank,
    ''' the text trims to "()" and the modified note is left empty, so an empty licence shows no
    ''' audit text.
    ''' </summary>
    Private Sub DisplayDLNumber()
        If Me.Party IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.Style = Me._itemStyleA
            r("PartyDetail") = String.Format("({0}) {1}", Me.Party.DriversLicenseState.Trim, Me.Party.DriversLicenseNumber.Trim)
            r("OtherInformation") = If(r("PartyDetail").ToString.Trim = "()", "", "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")")
            r.AllowEditing = False
        End If
    End Sub

    ''' <summary>
    ''' Appears only when the shared FamilyIDActive switch is on. UserData is the plain string
    ''' "FamilyCode", which fg_StartEdit, fg_BeforeEdit and fg_AfterEdit use to recognise the one
    ''' editable text row in this mode.
    ''' </summary>
    Private Sub DisplayFamilyCode()
        If Me.Party IsNot Nothing AndAlso cParty.FamilyIDActive Then
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.Style = Me._itemStyleA
            r("PartyDetail") = Me.Party.FamilyCode
            r.UserData = "FamilyCode"
            r("OtherInformation") = If(r("PartyDetail").ToString.Trim = "()", "", "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")")
            r.AllowEditing = True
        End If
    End Sub

    ''' <summary>
    ''' Uses three fallbacks in order: the case party's own email records, which alone show OptOut;
    ''' otherwise the party's email records; otherwise the party's single EMailAddress field as one
    ''' row with blank type and note. Only the first source that has data is shown.
    ''' </summary>
    Private Sub DisplayCasePartyEmails()
        If CaseParty IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row = Nothing
            Dim index As Integer = 0
            If CaseParty.CasePartyEmailAddresss.Count > 0 Then
                For Each cpemail As cCasePartyEmailAddress In CaseParty.CasePartyEmailAddresss
                    r = Me.fg.Rows.Add
                    r.UserData = cpemail
                    If index = 0 Then
                        r.Style = Me._itemStyleA
                        index = 1
                    Else
                        r.Style = Me._itemStyleB
                        index = 0
                    End If
                    r("PartyDetail") = cpemail.EmailAddress
                    r("Type") = cpemail.EMailType
                    r("OtherInformation") = If(String.IsNullOrEmpty(cpemail.EmailAddress), "", "(OptOut = " & cpemail.OptOutFromCase.ToString & ", Modified " & cpemail.ModifyDate.ToString & " By " & cpemail.ModifiedByDisplayName & ")")
                    r.AllowEditing = False
                Next
            ElseIf CaseParty.Party IsNot Nothing AndAlso CaseParty.Party.PartyEMails.Count > 0 Then
                For Each peml As cPartyEMail In CaseParty.Party.PartyEMails
                    r = Me.fg.Rows.Add
                    r.UserData = peml
                    If index = 0 Then
                        r.Style = Me._itemStyleA
                        index = 1
                    Else
                        r.Style = Me._itemStyleB
                        index = 0
                    End If
                    r("PartyDetail") = peml.EMailAddress
                    r("Type") = peml.EMailType
                    r("OtherInformation") = If(String.IsNullOrEmpty(peml.EMailAddress), "", "(Modified " & peml.ModifyDate.ToString & " By " & peml.ModifiedByDisplayName & ")")
                    r.AllowEditing = False
                Next
            ElseIf CaseParty.Party IsNot Nothing AndAlso CaseParty.Party.EMailAddress.Trim.Length > 0 Then
                r = Me.fg.Rows.Add
                r.UserData = CaseParty.Party
                If index = 0 Then
                    r.Style = Me._itemStyleA
                    index = 1
                Else
                    r.Style = Me._itemStyleB
                    index = 0
                End If
                r("PartyDetail") = CaseParty.Party.EMailAddress
                r("Type") = String.Empty
                r("OtherInformation") = String.Empty
                r.AllowEditing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' One read-only row per party phone with number, trimmed type and modified note, in collection
    ''' order.
    ''' </summary>
    Private Sub DisplayPartyPhoneNumbers()
        If Me.Party IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            Dim index As Integer = 0
            For Each pho As cPartyPhone In Me.Party.PartyPhones
                r = Me.fg.Rows.Add
                r.UserData = pho
                If index = 0 Then
                    r.Style = Me._itemStyleA
                    index = 1
                Else
                    r.Style = Me._itemStyleB
                    index = 0
                End If
                r("PartyDetail") = pho.PhoneNumber
                r("Type") = pho.PhoneType.Trim
                r("OtherInformation") = "(Modified " & pho.ModifyDate.ToString & " By " & pho.ModifiedByDisplayName & ")"
                r.AllowEditing = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a tree. Each attorney is a node row, its case-level emails are inserted beneath it as
    ''' child rows, and a placeholder add row comes last. All nodes are then collapsed so only the
    ''' attorneys show until expanded.
    ''' </summary>
    Private Sub DisplayPartyAttorneys()
        If Me.CaseParty IsNot Nothing Then
            Me.fg.Tree.Column = 0
            Me.fg.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
            Dim r As C1.Win.C1FlexGrid.Row

            Dim index As Integer = 0
            Dim thestring As String = "{0} : {1}"
            Dim PartyDetail As String = String.Empty
            Dim TypeAndCode As String = String.Empty
            Dim parentRange As C1.Win.C1FlexGrid.CellRange = Nothing

            ' Two Order By clauses give two successive sorts. LINQ's OrderBy is stable, so the
            ' final order is by DeactivateDate with ties kept in PartySequence order. Active
            ' attorneys, whose date is MinValue, therefore come first in sequence order, followed
            ' by deactivated ones oldest first.
            For Each partyAtt As cCaseParty In (From x As cCaseParty In Me.CaseParty.Attorneys
                                                Order By x.PartySequence
                                                Order By x.DeactivateDate)
                ' Deactivated attorneys are listed only when the CasePartiesShowInactiveAttorneys
                ' setting is on.
                If CourtGlobal.Settings.CasePartiesShowInactiveAttorneys OrElse partyAtt.DeactivateDate = Date.MinValue Then
                    r = Me.fg.Rows.Add
                    r.UserData = partyAtt
                    If index = 0 Then
                        r.Style = Me._itemStyleA
                        index = 1
                    Else
                        r.Style = Me._itemStyleB
                        index = 0
                    End If
                    ' DisplayName and CurrentAddress are each wrapped in a Try, so a failing
                    ' lookup leaves that part blank instead of stopping the whole load.
                    Try
                        PartyDetail = partyAtt.DisplayName
                    Catch ex As Exception
                        PartyDetail = ""
                    End Try
                    Try
                        If partyAtt.CurrentAddress Is Nothing Then
                            TypeAndCode = ""
                        Else
                            TypeAndCode = partyAtt.CurrentAddress.DisplayAddress
                        End If
                    Catch ex As Exception
                        TypeAndCode = ""
                    End Try

                    ' PartyDetail becomes "name : address". With no current address it ends in " :
                    ' " followed by nothing.
                    r("PartyDetail") = String.Format(thestring, PartyDetail.Trim, TypeAndCode.Trim)
                    Dim c As cLookup = CourtGlobal.Globals.Lookups.GetByCode(partyAtt.CasePartySubType, "CasePartySubType")
                    Dim AttorneySubType As String = String.Empty
                    Dim tempDeactivateString As String = String.Empty
                    Dim tempAppointedString As String = String.Empty

                    If c IsNot Nothing Then
                        AttorneySubType = c.Description.Trim & " "
                    End If

                    ' This runs for every attorney but changes grid-wide settings. It enables
                    ' editing and a "..." cell button in OtherInformation, whose click opens
                    ' frmEditAttorneyOtherInformation in fg_CellButtonClick.
                    If fg.Cols.Contains("OtherInformation") Then
                        fg.AllowEditing = True
                        fg.Cols("OtherInformation").AllowEditing = True
                        fg.Cols("OtherInformation").ComboList = "..."
                        fg.CellButtonImage = My.Resources.Menu_Edit_16
                    End If

                    If Not partyAtt.DeactivateDate = Date.MinValue Then
                        tempDeactivateString = String.Format("(Deactivated {0}) ", partyAtt.DeactivateDate.ToShortDateString)
                    End If

                    If Not partyAtt.CreateDate = DateTime.MinValue Then
                        tempAppointedString = String.Format("({0} {1}) ", CourtGlobal.Globals.Settings.CasePartyAttorneyAppointedText, partyAtt.CreateDate.ToShortDateString)
                    End If

                    r("Type") = AttorneySubType
                    ' Gives "(appointed-text create-date) (Deactivated date)". Either part is left
                    ' out when its date is MinValue, and Trim removes the trailing space.
                    r("OtherInformation") = String.Format("{0}{1}", tempAppointedString, tempDeactivateString).Trim
                    r.IsNode = True
                    For Each pec As cCasePartyEmailAddress In partyAtt.CasePartyEmailAddresss
                        ' The parent range is re-read for each email, so each new row goes
                        ' directly after the node's current last row. The first email lands just
                        ' below the attorney, the next after it, and all stay inside that node's
                        ' subtree.
                        parentRange = r.Node.GetCellRange
                        Dim attorneyItem As C1.Win.C1FlexGrid.Row = Me.fg.AddItem(New Object() {pec.EmailAddress, pec.EMailType, pec.ModifiedText}, parentRange.BottomRow + 1, 0)
                        attorneyItem.AllowEditing = False
                    Next
                    r.AllowEditing = True
                    c = Nothing
                End If
            Next

            ' The placeholder row is added after all real attorneys so it always stays at the
            ' bottom.
            Me.AddAttorneyEditRow()

            ' Collapses every node, the placeholder included, which hides the email child rows
            ' until the user expands an attorney.
            For Each row As C1.Win.C1FlexGrid.Row In Me.fg.Rows
                If row.Node IsNot Nothing AndAlso row.Index <> Me.fg.Rows.Count Then
                    row.Node.Collapsed = True
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' The placeholder's UserData is an unsaved ATT case party linked to this case party, with
    ''' SuppressDirty set so it is not tracked as a change. fg_AfterEdit recognises it by PartyID 0
    ''' with SuppressDirty True and turns tracking back on before use.
    ''' </summary>
    Private Sub AddAttorneyEditRow()
        Dim newcaseparty As cCaseParty = New cCaseParty(Nothing, Nothing)
        newcaseparty.SuppressDirty = True
        newcaseparty.ParentCasePartyID = Me.CaseParty.CasePartyID
        newcaseparty.CasePartyType = "ATT"
        If Me.CaseObject IsNot Nothing Then
            newcaseparty.CaseID = Me.CaseObject.CaseID
        End If
        Dim torw As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add()
        torw.UserData = newcaseparty
        torw.IsNode = True
        torw("PartyDetail") = "Add Attorney (Enter Attorney Code)"
        ' The style follows the row count's parity after the row is added.
        If Me.fg.Rows.Count Mod 2 = 0 Then
            torw.Style = Me._addAttorneyA
        Else
            torw.Style = Me._addAttorneyB
        End If
    End Sub

    ''' <summary>
    ''' Shown only when the ShowPartyInmateID setting is on and the inmate ID is not blank. UserData
    ''' is the cParty, so _party_PropertyChanged can find the row by PartyID.
    ''' </summary>
    Private Sub DisplayOtherInformation()
        If Me.Party IsNot Nothing AndAlso CourtGlobal.Globals.Settings.ShowPartyInmateID AndAlso Me.CaseParty IsNot Nothing AndAlso Me.CaseParty.Party IsNot Nothing AndAlso _
        Not String.IsNullOrEmpty(Me.CaseParty.Party.InmateID.Trim) Then
            Dim InmateDescription As String = String.Empty
            Dim r As C1.Win.C1FlexGrid.Row
            r = Me.fg.Rows.Add
            r.UserData = Me.CaseParty.Party
            r.Style = Me._itemStyleA
            r("Type") = "Inmate ID"
            r("PartyDetail") = Me.CaseParty.Party.InmateID
            r.AllowEditing = False
        End If

    End Sub

    ''' <summary>
    ''' Lists this party's relationships, each naming the related case party found in the parent
    ''' collection by RelatedCasePartyID, with a failed name lookup left blank. It then adds a
    ''' placeholder row and loads relationship-type choices into the Type column.
    ''' </summary>
    Private Sub DisplayRelatedParties()
        If Me.CaseParty IsNot Nothing AndAlso Me.CaseParty.ParentCollection IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row
            Dim index As Integer = 0
            Dim CasePartyDisplay As String = String.Empty
            Dim cp As cCaseParty

            Me.CaseParty.CasePartyRelationshipsByCasePartyID.Sort("RelationshipType")
            ' Rows follow ascending relationship ID from this query; the Sort call just before
            ' only reorders the underlying collection.
            For Each relship As cCasePartyRelationship In (From x As cCasePartyRelationship In Me.CaseParty.CasePartyRelationshipsByCasePartyID
                                                           Order By x.ID)
                cp = Me.CaseParty.ParentCaseParties.Item(relship.RelatedCasePartyID)
                r = Me.fg.Rows.Add
                r.UserData = relship
                If index = 0 Then
                    r.Style = Me._itemStyleA
                    index = 1
                Else
                    r.Style = Me._itemStyleB
                    index = 0
                End If
                Try
                    CasePartyDisplay = cp.DisplayName
                Catch ex As Exception
                    CasePartyDisplay = ""
                End Try
                r("PartyDetail") = CasePartyDisplay.Trim
                r("Type") = relship.RelationshipType.ToUpper.Trim
                r("OtherInformation") = "(Modified " & relship.ModifyDate.ToString & " By " & relship.ModifiedByDisplayName & ")"
                r.AllowEditing = True
            Next

            Me.AddPartyeRelationshipEditRow()
            Me.fg.Cols(GridColumns.PartyType).ComboList = Me.GetRelationshipTypeComboList
        End If

    End Sub

    ''' <summary>
    ''' Public hook that empties the cache and rebuilds the related-party choices, so parties added
    ''' or related elsewhere show up. It does nothing outside relationship mode.
    ''' </summary>
    Public Sub RefreshRelatedDropDown()
        If FENRIZACollectionTypeName = "cPartyRelationships" Then
            _casepartycombolist = String.Empty
            Me.fg.Cols(GridColumns.PartyDetail).ComboList = Me.GetCasePartyComboBox
        End If
    End Sub

    ''' <summary>
    ''' One row per attribute: the question goes in PartyDetail and the current value in Type. A
    ''' zero value ("0" or "0.0000") and an empty date show as blanks. Styles alternate by the row's
    ''' absolute index rather than by a toggle.
    ''' </summary>
    Private Sub DisplayCasePartyAttributes()
        If Me.CaseParty IsNot Nothing Then
            Dim r As C1.Win.C1FlexGrid.Row = Nothing
            For Each att As cAttribute In Me.CaseParty.AttributeCollection
                r = Me.fg.Rows.Add
                r("PartyDetail") = att.FieldQuestion
                r("Type") = CStrFromObj(att.Value)
                If CStrFromObj(r("Type")) = "0" OrElse CStrFromObj(r("Type")) = "0.0000" Then
                    r("Type") = ""
                ElseIf TypeOf att.Value Is Date AndAlso (CDateFromObj(att.Value) = #12:00:00 AM#) Then
                    r("Type") = ""
                End If
                r.UserData = att
                If r.Index Mod 2 = 0 Then
                    r.Style = Me._itemStyleA
                Else
                    r.Style = Me._itemStyleB
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The placeholder relationship has CasePartyRelationshipID 0, so the Delete key skips it.
    ''' Choosing a party in its PartyDetail cell makes fg_AfterEdit save it as a real relationship.
    ''' </summary>
    Private Sub AddPartyeRelationshipEditRow()
        Dim newRelationship As cCasePartyRelationship = New cCasePartyRelationship(Nothing, Nothing)
        newRelationship.SuppressDirty = True
        newRelationship.CasePartyID = Me.CaseParty.CasePartyID
        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add()
        row.UserData = newRelationship
        row("PartyDetail") = "Add Relationship (Select Case Party)"
        Me.fg.Cols("PartyDetail").ComboList = Me.GetCasePartyComboBox
    End Sub

    ''' <summary>
    ''' Rewrites one name row in place. The type description comes from the global lookups rather
    ''' than the cached partynametypelookups.
    ''' </summary>
    Private Sub RefreshPartyNames(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim partyname As cPartyName = TryCast(prow.UserData, cPartyName)
            If partyname IsNot Nothing Then
                prow("PartyDetail") = partyname.DisplayName
                If CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(partyname.PartyNameType.ToString, "PartyNameType") IsNot Nothing Then
                    prow("Type") = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(partyname.PartyNameType.ToString, "PartyNameType").Description
                Else
                    prow("Type") = String.Empty
                End If
                prow("OtherInformation") = "(Modified " & partyname.ModifyDate.ToString & " By " & partyname.ModifiedByDisplayName & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the DOB row from Party using the same blank-for-MinValue rule and modified note as
    ''' DisplayDOB.
    ''' </summary>
    Private Sub RefreshDOB(ByVal prow As C1.Win.C1FlexGrid.Row, ByVal modDate As Date, ByVal newDOB As Date)
        If prow IsNot Nothing Then
            If Me.Party.DOB = Date.MinValue Then
                prow("PartyDetail") = ""
            Else
                prow("PartyDetail") = Me.Party.DOB.ToShortDateString
            End If
            prow("OtherInformation") = "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")"
        End If
    End Sub

    ''' <summary>
    ''' Whether the cell goes blank depends on the passed newDOD, while the shown date text comes
    ''' from Party.DOD.
    ''' </summary>
    Private Sub RefreshDOD(ByVal prow As C1.Win.C1FlexGrid.Row, ByVal modDate As Date, ByVal newDOD As Date)
        If prow IsNot Nothing Then
            If newDOD = Date.MinValue Then
                prow("PartyDetail") = ""
            Else
                prow("PartyDetail") = Me.Party.DOD.ToShortDateString
            End If
            prow("OtherInformation") = "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")"
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a case address row's text and modified note without re-sorting or rechecking the
    ''' rules DisplayCaseAddresses applied.
    ''' </summary>
    Private Sub RefreshCaseAddresses(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim caseAddress As cCasePartyAddress = TryCast(prow.UserData, cCasePartyAddress)
            If caseAddress IsNot Nothing Then
                prow("PartyDetail") = caseAddress.DisplayAddress.Trim
                prow("OtherInformation") = "(Modified " & caseAddress.ModifyDate.ToString & " By " & caseAddress.ModifiedByDisplayName & ")"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rewrites a party address row, rebuilding the "type (Confidential)" text the same way as
    ''' DisplayPartyAddresses.
    ''' </summary>
    Private Sub RefreshPartyAddresses(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim adr As cPartyAddress = TryCast(prow.UserData, cPartyAddress)
            If adr IsNot Nothing Then
                prow("PartyDetail") = adr.DisplayAddress.Trim
                prow("Type") = String.Format("{0} {1}", adr.AddressType.Trim, IIf(adr.Confidential, "(Confidential)", "")).Trim
                prow("OtherInformation") = "(Modified " & adr.ModifyDate.ToString & " By " & adr.ModifiedByDisplayName & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' PartyDetail is rewritten only when the new number is not blank; a cleared number leaves the
    ''' old text, and the note follows whatever text remains.
    ''' </summary>
    Private Sub RefreshDLNumber(ByVal prow As C1.Win.C1FlexGrid.Row, ByVal modDate As Date, Optional ByVal newDL As String = "")
        If prow IsNot Nothing Then
            If newDL.Trim.Length > 0 Then
                prow("PartyDetail") = String.Format("({0}) {1}", Me.Party.DriversLicenseState.Trim, Me.Party.DriversLicenseNumber.Trim)
            End If
            prow("OtherInformation") = If(prow("PartyDetail").ToString.Trim = "()", "", "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")")
        End If
    End Sub

    ''' <summary>
    ''' Same rule as RefreshDLNumber: a blank new family code leaves the cell text unchanged.
    ''' </summary>
    Private Sub RefreshFamilyCode(ByVal prow As C1.Win.C1FlexGrid.Row, ByVal modDate As Date, Optional ByVal newFamilyCode As String = "")
        If prow IsNot Nothing Then
            If newFamilyCode.Trim.Length > 0 Then
                prow("PartyDetail") = Me.Party.FamilyCode
            End If
            prow("OtherInformation") = If(prow("PartyDetail").ToString.Trim = "()", "", "(Modified " & Me.Party.ModifyDate.ToString & " By " & Me.Party.ModifiedByDisplayName & ")")
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a case email row, leaving the modified note blank when the address is empty. Unlike
    ''' DisplayCasePartyEmails, this text has no OptOut part.
    ''' </summary>
    Private Sub RefreshPartyEmail(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim caseemail As cCasePartyEmailAddress = TryCast(prow.UserData, cCasePartyEmailAddress)
            If caseemail IsNot Nothing Then
                prow("PartyDetail") = caseemail.EmailAddress
                prow("Type") = caseemail.EMailType
                prow("OtherInformation") = If(String.IsNullOrEmpty(caseemail.EmailAddress), "", "(Modified " & caseemail.ModifyDate.ToString & " By " & caseemail.ModifiedByDisplayName & ")")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites number, trimmed type and modified note of one phone row.
    ''' </summary>
    Private Sub RefreshPartyPhoneNumbers(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim ppn As cPartyPhone = TryCast(prow.UserData, cPartyPhone)
            If ppn IsNot Nothing Then
                prow("PartyDetail") = ppn.PhoneNumber
                prow("Type") = ppn.PhoneType.Trim
                prow("OtherInformation") = "(Modified " & ppn.ModifyDate.ToString & " By " & ppn.ModifiedByDisplayName & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one attorney row's name, address, subtype and appointed or deactivated text exactly
    ''' as DisplayPartyAttorneys does. The node's email child rows and its collapsed state stay as
    ''' they are.
    ''' </summary>
    Private Sub RefreshPartyAttorneys(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim partyAtt As cCaseParty = TryCast(prow.UserData, cCaseParty)

            If partyAtt IsNot Nothing Then
                Dim thestring As String = "{0} : {1}"
                Dim PartyDetail As String = String.Empty
                Dim TypeAndCode As String = String.Empty
                Try
                    PartyDetail = partyAtt.DisplayName
                Catch ex As Exception
                    PartyDetail = ""
                End Try
                Try
                    If partyAtt.CurrentAddress Is Nothing Then
                        TypeAndCode = ""
                    Else
                        TypeAndCode = partyAtt.CurrentAddress.DisplayAddress
                    End If
                Catch ex As Exception
                    TypeAndCode = ""
                End Try

                prow("PartyDetail") = String.Format(thestring, PartyDetail.Trim, TypeAndCode.Trim)
                Dim c As cLookup = CourtGlobal.Globals.Lookups.GetByCode(partyAtt.CasePartySubType, "CasePartySubType")

                Dim AttorneySubType As String = String.Empty
                Dim tempDeactivateString As String = String.Empty
                Dim tempAppointedString As String = String.Empty

                If c IsNot Nothing Then
                    AttorneySubType = c.Description.Trim & " "
                End If

                If Not partyAtt.DeactivateDate = Date.MinValue Then
                    tempDeactivateString = String.Format("(Deactivated {0}) ", partyAtt.DeactivateDate.ToShortDateString)
                End If

                If Not partyAtt.CreateDate = DateTime.MinValue Then
                    tempAppointedString = String.Format("({0} {1}) ", CourtGlobal.Globals.Settings.CasePartyAttorneyAppointedText, partyAtt.CreateDate.ToShortDateString)
                End If

                prow("Type") = AttorneySubType
                prow("OtherInformation") = String.Format("{0}{1}", tempAppointedString, tempDeactivateString).Trim

                c = Nothing

            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the shown inmate ID with the new value passed in by _party_PropertyChanged.
    ''' </summary>
    Private Sub RefreshOtherInformation(ByVal prow As C1.Win.C1FlexGrid.Row, ByVal modDate As Date, Optional ByVal newInmateID As String = "")
        If prow IsNot Nothing Then
            prow("PartyDetail") = newInmateID
        End If
    End Sub

    ''' <summary>
    ''' Rewrites one relationship row. The related party's name is read only if the parent
    ''' collection still contains that ID; otherwise the cell goes blank. The type is shown
    ''' uppercase.
    ''' </summary>
    Private Sub RefreshRelatedParties(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim relship As cCasePartyRelationship = TryCast(prow.UserData, cCasePartyRelationship)
            If relship IsNot Nothing Then
                Dim CasePartyDisplay As String = String.Empty
                If Me.CaseParty IsNot Nothing AndAlso Me.CaseParty.ParentCaseParties IsNot Nothing AndAlso Me.CaseParty.ParentCaseParties.Contains(relship.RelatedCasePartyID) Then
                    Dim cp As cCaseParty = Me.CaseParty.ParentCaseParties.Item(relship.RelatedCasePartyID)
                    Try
                        CasePartyDisplay = cp.DisplayName
                    Catch ex As Exception
                        CasePartyDisplay = ""
                    End Try
                End If
                prow("PartyDetail") = CasePartyDisplay.Trim
                prow("Type") = relship.RelationshipType.ToUpper.Trim
                prow("OtherInformation") = "(Modified " & relship.ModifyDate.ToString & " By " & relship.ModifiedByDisplayName & ")"
                prow.AllowEditing = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the case party to reload the attribute's value, then applies the same zero and
    ''' empty-date blanking as DisplayCasePartyAttributes.
    ''' </summary>
    Private Sub RefreshCasePartyAttributes(ByVal prow As C1.Win.C1FlexGrid.Row)
        If prow IsNot Nothing Then
            Dim att As cAttribute = TryCast(prow.UserData, cAttribute)
            If att IsNot Nothing Then
                Me.CaseParty.RefreshAttribute(att)
            End If
            prow("Type") = CStrFromObj(att.Value)
            If CStrFromObj(prow("Type")) = "0" OrElse CStrFromObj(prow("Type")) = "0.0000" Then
                prow("Type") = ""
            ElseIf TypeOf att.Value Is Date AndAlso (CDateFromObj(att.Value) = #12:00:00 AM#) Then
                prow("Type") = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and caches a pipe-separated list of the case's other parties that are not yet related
    ''' to this one. The leading six spaces keep the builder from ever being empty, so every name
    ''' gets a "|" in front and the list opens with a blank choice. For example, with this party A,
    ''' plus B, and C already related, the result is six spaces followed by "|B".
    ''' </summary>
    Private Function GetCasePartyComboBox() As String
        If Me._casepartycombolist.Length = 0 Then
            Dim theReturn As New StringBuilder
            theReturn.Append("      ")
            For Each cp As cCaseParty In Me.CaseObject.CaseParties
                If cp.ID <> Me.CaseParty.ID AndAlso Not Me.CaseParty.CasePartyRelationshipsByCasePartyID.ContainsRelationship(cp.ID) Then
                    If theReturn.ToString.Length = 0 Then
                        theReturn.Append(cp.MemoryDisplayName)
                    Else
                        theReturn.Append("|")
                        theReturn.Append(cp.MemoryDisplayName)
                    End If
                End If
            Next
            Me._casepartycombolist = theReturn.ToString
        End If
        Return Me._casepartycombolist
    End Function
#End Region

#Region " Fg Cell editors and setters "
    ''' <summary>
    ''' Reconfigures the attorney editor for each edit: F9 lookup enabled, active parties only,
    ''' PartyCode displayed, PartyID as the value. The selected object is a new unsaved case party
    ''' carrying the current attorney's PartyID, so the editor opens on the current choice. Tag ATT
    ''' or JDG picks the source list and the search form type, and defaults to ATT when no attorney
    ''' is selected.
    ''' </summary>
    Private Sub InitializeAttorneyEditor()
        ttbCourtAttorneyAndJudgeEditor.Name = "ttbCourtAttorneyEditor"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAAllowF9Lookup = True
        ttbCourtAttorneyAndJudgeEditor.FENRIZAValueFieldName = "PartyID"
        Dim partyCaseAttorney As cCaseParty = New cCaseParty(Nothing, Nothing)

        If CurrentAttorney IsNot Nothing Then
            partyCaseAttorney.PartyID = CurrentAttorney.PartyID
        End If

        ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject = partyCaseAttorney
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupDisplayField = "PartyCode"
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupValueField = "PartyID"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Field = "Active"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Value = "True"

        If CurrentAttorney IsNot Nothing Then
            Select Case CurrentAttorney.CasePartyType
                Case "ATT"
                    ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
                    ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAttorneys
                Case "JDG"
                    ttbCourtAttorneyAndJudgeEditor.Tag = "JDG"
                    ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges
            End Select

        Else
            ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
            ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAttorneys
        End If
        ttbCourtAttorneyAndJudgeEditor.UseTextOnFlexGrid = False
        ttbCourtAttorneyAndJudgeEditor.Init()
    End Sub
    ''' <summary>
    ''' The editor's selected object is created in InitializeAttorneyEditor, so it is disposed
    ''' together with the editor.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbCourtAttorneyAndJudgeEditor.Disposed
        If ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject IsNot Nothing Then
            ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Escape ends the edit with the cancel flag, discarding the typed attorney code.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.KeyDown
        If e.KeyData = Keys.Escape Then
            Me.fg.FinishEditing(True)
        End If
    End Sub

    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequested(ByVal sender As Object, ByVal e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequested
        Dim theCaseParty As cCaseParty = Me.CurrentAttorney

    End Sub

    ''' <summary>
    ''' Replaces the editor's built-in lookup with frmSearchParty, filtered by the editor's Tag as
    ''' party type. On OK the chosen PartyID goes into the editor's Value and editing finishes,
    ''' which leads to fg_AfterEdit reading that Value.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequestedBeforeForm(ByVal sender As Object, ByVal e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequestedBeforeForm
        e.ShowLookup = False

        If ttbCourtAttorneyAndJudgeEditor.Tag Is Nothing Then
            ttbCourtAttorneyAndJudgeEditor.Tag = Me.CurrentAttorney.CasePartyType
        End If

        Using frm As New frmSearchParty("", ttbCourtAttorneyAndJudgeEditor.Tag.ToString)
            If ttbCourtAttorneyAndJudgeEditor.Tag.ToString = "JDG" Then
                frm.Text = "Change Judge"
            Else
                frm.Text = "Change Attorney"
            End If

            If frm.ShowDialog = DialogResult.OK Then
                Dim cp As cCaseParty = CType(Me.ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, cCaseParty)
                ttbCourtAttorneyAndJudgeEditor.Value = frm.Party.PartyID
                Me.fg.FinishEditing()
            End If
        End Using

    End Sub

    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        ' A read-only control ignores both the Delete key and the lookup key.
        If Me.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            ' Deleting an attorney needs update rights for its primary party type and a
            ' confirmation. After the delete, the case-level plaintiff or defendant attorney ID is
            ' reconciled, the case is saved and AttorneyChanged is raised.
            If CurrentAttorney IsNot Nothing AndAlso CurrentAttorney.CasePartyType = "ATT" Then
                If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentAttorney.PrimaryPartyType) Then
                    MessageBox.Show("You do not have permission to modify case attorneys", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                If MessageBox.Show("Are you sure you want to remove " & CurrentAttorney.DisplayName & " from the case?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim priorAttID As Integer = CurrentAttorney.PartyID
                    CurrentAttorney.Delete(True)

                    ' With no attorneys left, the case-level ID is reset to 0, but only if this
                    ' party is the case's first plaintiff or first defendant. For example,
                    ' deleting the only attorney of the first plaintiff sets PlaintiffAttorneyID
                    ' to 0.
                    If Me.CaseParty.Attorneys.Count = 0 Then
                        If Me.CasePartyType.FilingParty Then
                            If CaseObject.FirstPlaintiffID = CaseParty.PartyID Then
                                CaseObject.PlaintiffAttorneyID = 0
                            End If
                        ElseIf Me.CasePartyType.RespondingParty Then
                            If CaseObject.FirstDefendantID = CaseParty.PartyID Then
                                CaseObject.DefendantAttorneyID = 0
                            End If
                        End If
                    Else
                        ' When other attorneys remain and the deleted one was the recorded case
                        ' attorney, the first remaining attorney in the Attorneys collection takes
                        ' its place.
                        If Me.CasePartyType.FilingParty Then
                            If CaseObject.PlaintiffAttorneyID = priorAttID Then
                                CaseObject.PlaintiffAttorneyID = CaseParty.Attorneys(0).PartyID
                            End If
                        ElseIf Me.CasePartyType.RespondingParty Then
                            If CaseObject.DefendantAttorneyID = priorAttID Then
                                CaseObject.DefendantAttorneyID = CaseParty.Attorneys(0).PartyID
                            End If
                        End If
                    End If

                    CaseObject.Save()
                    RaiseEvent AttorneyChanged(Me.CaseParty, EventArgs.Empty)
                End If
            Else
                ' Only saved relationships, with an ID above 0, can be deleted, which protects the
                ' placeholder row.
                If Me.fg.Row >= 0 AndAlso TypeOf Me.fg.Rows(Me.fg.Row).UserData Is cCasePartyRelationship AndAlso _
                CType(Me.fg.Rows(Me.fg.Row).UserData, cCasePartyRelationship).CasePartyRelationshipID > 0 Then

                    If MessageBox.Show("Are you sure you want to remove relationship?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim currentrelationship As cCasePartyRelationship = CType(Me.fg.Rows(Me.fg.Row).UserData, cCasePartyRelationship)
                        ' finish editing the highlighted cell so that there is no run time error in case the user press the delete button at the editing stage.
                        Me.fg.FinishEditing()
                        ' we need to find and delete also the corresponding case party relationship in another casepartyid
                        Dim otherCP As cCaseParty = Me.CaseParty.ParentCaseParties.Item(currentrelationship.RelatedCasePartyID)
                        ' Relationships are stored in both directions, so the first relationship
                        ' on the other party that points back here is removed together with this
                        ' one.
                        Dim otherRelationship As cCasePartyRelationship = Nothing
                        For Each ocp As cCasePartyRelationship In otherCP.CasePartyRelationshipsByCasePartyID
                            If ocp.RelatedCasePartyID = Me.CaseParty.CasePartyID Then
                                otherRelationship = ocp
                                Exit For
                            End If
                        Next

                        If otherRelationship IsNot Nothing Then
                            otherCP.CasePartyRelationshipsByCasePartyID.Remove(otherRelationship)
                            otherRelationship.Delete(True)
                        End If

                        Me.CaseParty.CasePartyRelationshipsByCasePartyID.Remove(currentrelationship)
                        currentrelationship.Delete(True)
                        ' A full reload rebuilds the list and the placeholder after both sides are
                        ' removed.
                        LoadFG()
                    End If
                End If
            End If
        End If
        ' The lookup key runs the same path as a mouse-driven edit. It starts editing, triggers
        ' the editor's lookup click, copies the editor Value into the cell and calls fg_AfterEdit
        ' directly.
        If e.KeyCode = CourtGlobal.CourtKeys.DoLookup Then
            If CurrentAttorney IsNot Nothing AndAlso CurrentAttorney.CasePartyType = "ATT" Then
                If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentAttorney.PrimaryPartyType) Then
                    MessageBox.Show("You do not have permission to modify case attorneys", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Me.fg.StartEditing()
                Me.ttbCourtAttorneyAndJudgeEditor.HandleLookupClick(sender, EventArgs.Empty)
                Dim ev As C1.Win.C1FlexGrid.RowColEventArgs = New C1.Win.C1FlexGrid.RowColEventArgs(Me.fg.Row, Me.fg.Col)
                Me.fg.Rows(Me.fg.Row)(Me.fg.Col) = ttbCourtAttorneyAndJudgeEditor.Value
                Me.fg_AfterEdit(Me.fg, ev)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the cell editor from the row's UserData. Relationship rows keep the grid's default.
    ''' Attorney rows use the translated text box for PartyDetail, the grid combo for PartyType, and
    ''' cancel other columns. Attribute rows get a check box, a date box or an uppercase text box by
    ''' ObjectType. The family code row loads witness types into the Type column's combo.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If TypeOf Me.fg.Rows(e.Row).UserData Is cCasePartyRelationship Then
            ' do nothing
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cCaseParty Then
            Select Case e.Col
                Case Is = GridColumns.PartyDetail
                    Me.InitializeAttorneyEditor()
                    Me.fg.Editor = Me.ttbCourtAttorneyAndJudgeEditor
                Case GridColumns.PartyType
                Case Else
                    e.Cancel = True
            End Select
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cAttribute Then
            Dim att As cAttribute = TryCast(Me.fg.Rows(e.Row).UserData, cAttribute)
            If att IsNot Nothing Then
                Select Case att.ObjectType.Trim.ToLower
                    Case "boolean"
                        Me.fg.Editor = Me.editorCheckBox
                        Me.editorCheckBox.Checked = CBoolFromObj(att.Value)
                    Case "date", "datetime"
                        Me.fg.Editor = Me.editorDatePicker
                        Dim dt As Date = CDateFromObj(att.Value)
                        ' An unset or unparseable attribute date is passed to the date box as
                        ' Date.MinValue.
                        If dt > Date.MinValue Then
                            Me.editorDatePicker.Value = dt
                        Else
                            Me.editorDatePicker.Value = Date.MinValue
                        End If
                    Case Else
                        Me.fg.Editor = Me.editorTextBox
                        editorTextBox.CharacterCasing = CharacterCasing.Upper
                        Me.editorTextBox.Text = CStrFromObj(att.Value)
                End Select
            End If
        ElseIf String.Compare(CStrFromObj(Me.fg.Rows(e.Row).UserData), "FamilyCode", True) = 0 Then
            Me.fg.Cols(GridColumns.PartyType).ComboList = Me.GetWitnessTypeComboList
        End If

        ' Repaints the cell immediately so the chosen editor and its value show before typing
        ' starts.
        Me.fg.Invalidate(e.Row, e.Col)
        Me.fg.Update()
    End Sub

    ''' <summary>
    ''' Decides whether an edit may start. Relationship rows refresh their combos for columns 0 and
    ''' 1. Attorney rows allow OtherInformation (for the cell button) and PartyDetail, but allow
    ''' PartyType only for an attorney that already has a PartyID, which keeps the placeholder from
    ''' getting a subtype. Attribute rows allow only the value column. Among string rows, only the
    ''' family code row is editable.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If TypeOf Me.fg.Rows(e.Row).UserData Is cCasePartyRelationship Then
            Select Case e.Col
                Case 0
                    ' override the default grid combo choices with our list
                    Me.fg.Cols(GridColumns.PartyDetail).ComboList = GetCasePartyComboBox()
                Case 1
                    Me.fg.Cols(GridColumns.PartyType).ComboList = GetRelationshipTypeComboList()
            End Select

        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cCaseParty Then

            Select Case e.Col
                Case GridColumns.OtherInfomration
                    ' do nothing now
                Case GridColumns.PartyDetail
                    Me.InitializeAttorneyEditor()
                Case GridColumns.PartyType
                    If DirectCast(Me.fg.Rows(e.Row).UserData, cCaseParty).PartyID <= 0 Then
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cAttribute Then
            Select Case e.Col
                Case GridColumns.PartyType
                Case Else
                    e.Cancel = True
            End Select
        ElseIf TypeOf (Me.fg.Rows(e.Row).UserData) Is String Then
            If String.Compare(CStrFromObj(Me.fg.Rows(e.Row).UserData), "FamilyCode", True) = 0 Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exposes _AddingAttorney, which fg_AfterEdit holds True while a new attorney record is
    ''' created and saved.
    ''' </summary>
    Public Property AddingAttorney() As Boolean
        Get
            Return _AddingAttorney
        End Get
        Set(ByVal Value As Boolean)
            Me._AddingAttorney = Value
        End Set
    End Property

    ''' <summary>
    ''' Saves the edited cell according to the row's UserData: relationship target or type, attorney
    ''' choice or subtype, attribute value, or family code.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim newValue As String = Convert.ToString(Me.fg.Rows(e.Row).Item(e.Col))
        Dim relatedParty As cLookup = Nothing
        Dim relatedPartyID As Integer = 0

        If TypeOf Me.fg.Rows(e.Row).UserData Is cCasePartyRelationship Then
            Select Case e.Col
                Case 0
                    Dim i As String = Me.fg.Rows(Me.fg.Row).Item(0).ToString
                    ' A blank selection, such as the six-space entry at the top of the combo,
                    ' saves nothing.
                    If Not i.Trim.Length = 0 Then
                        Dim thisrelationship As cCasePartyRelationship = CType(Me.fg.Rows(Me.fg.Row).UserData, cCasePartyRelationship)
                        For Each fixedCaseParty As cCaseParty In Me.CaseObject.CaseParties
                            ' The chosen text is matched case-insensitively against each case
                            ' party's DisplayName, and the first match is used.
                            If String.Compare(fixedCaseParty.DisplayName, i, True) = 0 Then

                                ' Dirty tracking, suppressed on the placeholder, is turned back on
                                ' so the save below persists it. The type is blanked until the
                                ' user picks one in column 1.
                                thisrelationship.SuppressDirty = False
                                thisrelationship.RelatedCasePartyID = fixedCaseParty.ID
                                thisrelationship.RelationshipType = ""
                                thisrelationship.Save()

                                'Now we need to make a relationship for the other party:
                                Dim otherrelationship As cCasePartyRelationship
                                ' Relationships are kept in both directions, so a mirror record is
                                ' created on the chosen party pointing back here.
                                otherrelationship = fixedCaseParty.CasePartyRelationshipsByCasePartyID.CreateNew

                                otherrelationship.RelatedCasePartyID = Me.CaseParty.ID
                                otherrelationship.CasePartyID = fixedCaseParty.ID
                                otherrelationship.RelationshipType = ""

                                otherrelationship.Save()

                                If Not Me.CaseParty.CasePartyRelationshipsByCasePartyID.Contains(thisrelationship) Then
                                    Me.CaseParty.CasePartyRelationshipsByCasePartyID.Add(thisrelationship)
                                    Me.CaseParty.Save()
                                End If

                                Exit For
                            End If
                        Next

                        LoadFG()
                    End If
                Case 1
                    ' Column 1 stores the chosen relationship type in uppercase and saves straight
                    ' away.
                    relatedParty = CourtGlobal.Globals.Lookups.GetByDescription(newValue, "RelationshipType")
                    Dim relationship As cCasePartyRelationship = CType(Me.fg.Rows(Me.fg.Row).UserData, cCasePartyRelationship)
                    relationship.RelationshipType = newValue.ToUpper
                    relationship.Save()

            End Select
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cCaseParty Then
            Me.CurrentAttorney = CType(Me.fg.Rows(e.Row).UserData, cCaseParty)
            If CurrentAttorney IsNot Nothing Then
                Select Case e.Col
                    Case GridColumns.PartyDetail
                        Dim newAttorney As cCaseParty
                        ' The new attorney comes from the editor's Value, a PartyID, not from the
                        ' cell text.
                        newValue = ttbCourtAttorneyAndJudgeEditor.Value.ToString
                        relatedPartyID = CIntFromObj(newValue)

                        If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentAttorney.CasePartyType) Then
                            MessageBox.Show("You do not have permission to modify a(n) attorney.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            Exit Sub
                        End If

                        ' PartyID 0 means nothing was chosen. The edit is cancelled and the reload
                        ' restores the row's original text.
                        If relatedPartyID = 0 Then
                            e.Cancel = True
                            LoadFG()
                            Exit Sub
                        End If
                        If Me.CurrentAttorney.PartyID = 0 AndAlso Me.CurrentAttorney.SuppressDirty = True Then
                            Me.CurrentAttorney.SuppressDirty = False
                        End If
                        Dim attorney As cCaseParty = Me.CurrentAttorney
                        Dim saveCP As Boolean = False
                        ' An attorney already on this case party for that PartyID is reused;
                        ' otherwise a new case party record is created on the case.
                        newAttorney = Me.CaseParty.GetAttorneyByPartyID(relatedPartyID)
                        If newAttorney Is Nothing Then
                            Try
                                Me._AddingAttorney = True
                                saveCP = True
                                'add new case attorney
                                newAttorney = Me.CaseObject.CaseParties.CreateNew
                                With newAttorney
                                    .ParentCasePartyID = attorney.ParentCasePartyID
                                    ' Sequence continues after the existing attorneys: with two
                                    ' attorneys, the new one gets 3.
                                    .PartySequence = Me.CaseParty.Attorneys.Count + 1
                                    .PartyID = relatedPartyID
                                    .CasePartyType = attorney.CasePartyType
                                    .CaseID = Me.CaseObject.CaseID
                                    Dim adder As cParty = CourtGlobal.Globals.PartyAttorneys.Item(relatedPartyID)
                                    ' The subtype is copied from the attorney's own primary
                                    ' subtype only when that code exists in the CasePartySubType
                                    ' lookups.
                                    If adder IsNot Nothing AndAlso adder.PrimaryPartyType.Length > 0 AndAlso _
                                    CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(adder.PrimaryPartySubType, "CasePartySubType") IsNot Nothing Then
                                        .CasePartySubType = adder.PrimaryPartySubType
                                    End If
                                    .Save()
                                End With
                                ' Replacing the primary attorney (sequence 1) makes the new one
                                ' primary and stamps the old one deactivated with the database's
                                ' current time.
                                If attorney.PartySequence = 1 Then
                                    Me.CaseParty.MakeAttorneyPrimaryAttorney(newAttorney)
                                    attorney.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime
                                End If
                                attorney = newAttorney
                            Finally
                                Me._AddingAttorney = False
                            End Try
                            'we should use the new attorney record for assigning either plaintiff or defendant attorney
                        Else
                            ' Choosing an existing attorney on the primary row reactivates that
                            ' attorney, makes it primary and deactivates the row's previous
                            ' attorney. Picking the same attorney again changes nothing.
                            If attorney.PartySequence = 1 AndAlso attorney IsNot newAttorney Then
                                newAttorney.DeactivateDate = Date.MinValue
                                Me.CaseParty.MakeAttorneyPrimaryAttorney(newAttorney)
                                attorney.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime
                            End If
                            attorney = newAttorney
                            'reassign for main attorney id assignment
                        End If
                        If Not Me.CaseObject.CaseParties.Contains(attorney) Then
                            Me.CaseObject.CaseParties.Add(attorney)
                        End If
                        ' Reconciles the case-level plaintiff or defendant attorney ID by how many
                        ' attorneys this party now has. The ID is filled only when this party is
                        ' the case's first plaintiff or first defendant, and is not overwritten
                        ' when already set.
                        If Me.CaseParty.Attorneys.Count = 0 Then
                            If Me.CasePartyType.FilingParty Then
                                If Me.CaseObject.FirstPlaintiffID = Me.CaseParty.PartyID Then
                                    If CaseObject.PlaintiffAttorneyID = 0 Then
                                        CaseObject.PlaintiffAttorneyID = relatedPartyID
                                    End If
                                    Me.CurrentAttorney.ParentCasePartyID = Me.CaseParty.ID
                                End If
                            ElseIf Me.CasePartyType.RespondingParty Then
                                If Me.CaseObject.FirstDefendantID = Me.CaseParty.PartyID Then
                                    If CaseObject.DefendantAttorneyID = 0 Then
                                        CaseObject.DefendantAttorneyID = relatedPartyID
                                    End If
                                    Me.CurrentAttorney.ParentCasePartyID = Me.CaseParty.ID
                                End If
                            Else
                                Me.CurrentAttorney.ParentCasePartyID = Me.CaseParty.ID
                            End If
                        ElseIf Me.CaseParty.Attorneys.Count = 1 Then
                            If Me.CasePartyType.FilingParty Then
                                If Me.CaseObject.FirstPlaintiffID = Me.CaseParty.PartyID AndAlso CaseObject.PlaintiffAttorneyID = 0 Then
                                    CaseObject.PlaintiffAttorneyID = relatedPartyID
                                End If
                            ElseIf Me.CasePartyType.RespondingParty Then
                                If Me.CaseObject.FirstDefendantID = Me.CaseParty.PartyID AndAlso attorney IsNot Me.CurrentAttorney AndAlso Not Me.CurrentAttorney.DeactivateDate = Date.MinValue Then
                                    CaseObject.DefendantAttorneyID = relatedPartyID
                                End If
                            End If
                        ElseIf saveCP Then
                            'there are atleast two attorneys active
                            Dim count As Integer
                            ' Counts active attorneys, those with no deactivate date. Exactly two,
                            ' after adding a new record with PromptForDeactivateOnSecondAttorney
                            ' on, offers to deactivate the other one and make the new one primary.
                            count = (From x As cCaseParty In Me.CaseParty.Attorneys
                                     Where x.DeactivateDate = Date.MinValue).Count
                            'its possible to have 0 if they were still adding an attorney, the attorney is added in this Method.
                            If count = 2 AndAlso CourtGlobal.Globals.Settings.PromptForDeactivateOnSecondAttorney Then
                                Dim deactivateAttorney As cCaseParty = (From x As cCaseParty In Me.CaseParty.Attorneys
                                                                        Where x.DeactivateDate = Date.MinValue AndAlso _
                                                                        Not x.CasePartyID = newAttorney.CasePartyID).FirstOrDefault
                                Dim partyAttName As String = deactivateAttorney.DisplayName
                                Dim sbprompt As New StringBuilder
                                sbprompt.AppendLine(String.Format("Do you wish to deactivate {0}?", partyAttName))
                                If MessageBox.Show(sbprompt.ToString, "Deactivate " & partyAttName & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    Me.CaseParty.DeactivateAttorney(deactivateAttorney)
                                    Me.CaseParty.MakeAttorneyPrimaryAttorney(newAttorney)
                                End If
                            End If
                        End If
                        ' The case is saved once after all these changes, then listeners are told
                        ' and the grid is rebuilt.
                        Me.CaseObject.Save()
                        RaiseEvent AttorneyChanged(Me.CaseParty, EventArgs.Empty)
                        Me.LoadFG()

                    Case GridColumns.PartyType
                        ' The combo shows descriptions, so the description is mapped back to its
                        ' code. If no lookup matches, the subtype is cleared.
                        relatedParty = CourtGlobal.Globals.Lookups.GetByDescription(newValue, "CasePartySubType")
                        If relatedParty IsNot Nothing Then
                            Me.CurrentAttorney.CasePartySubType = relatedParty.Code
                            Me.CurrentAttorney.Save()
                        Else
                            Me.CurrentAttorney.CasePartySubType = String.Empty
                            Me.CurrentAttorney.Save()
                        End If
                End Select
            End If
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is cAttribute Then
            Dim att As cAttribute = TryCast(Me.fg.Rows(e.Row).UserData, cAttribute)
            If att IsNot Nothing Then
                ' Boolean and date attributes take their value from the dedicated editor controls.
                ' Everything else, including attributes with no ObjectType, takes the cell's
                ' value.
                If att.ObjectType.Trim.Length > 0 Then
                    Select Case att.ObjectType.Trim.ToLower
                        Case "boolean"
                            att.Value = Me.editorCheckBox.Checked
                        Case "date", "datetime"
                            att.Value = Me.editorDatePicker.Value
                        Case Else
                            att.Value = Me.fg.Rows(e.Row).Item(e.Col)
                    End Select
                Else
                    att.Value = Me.fg.Rows(e.Row).Item(e.Col)
                End If
                Me.CaseParty.SaveAttribute(att)
            End If
        ElseIf TypeOf Me.fg.Rows(e.Row).UserData Is String Then
            ' The family code row writes the cell text to the party and saves the party at once.
            Dim familyCodeActive As Boolean = cParty.FamilyIDActive
            Select Case e.Col
                Case Is = GridColumns.PartyDetail
                    Dim selType As String = (Me.fg.Rows(e.Row).UserData).ToString
                    Select Case selType
                        Case "FamilyCode"
                            Me.Party.FamilyCode = CType(Me.fg.Rows(e.Row).Item(e.Col), String)
                            Party.Save()

                    End Select
            End Select
        End If

    End Sub


    ''' <summary>
    ''' In attorney mode this keeps CurrentAttorney in step with the selected row, or Nothing for
    ''' non-attorney rows. The OtherInformation cell button is enabled only for a case party whose
    ''' primary type is ATT and whose info text is not empty.
    ''' </summary>
    Private Sub fg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.SelChange
        If _loading Then Exit Sub

        If Me.IndexOutOfRange(Me.fg.Row) Then Exit Sub

        If (Me.FENRIZACollectionTypeName = GetType(cCaseParty).Name) Then
            If TypeOf (Me.fg.Rows(Me.fg.Row).UserData) Is cCaseParty Then
                Me.CurrentAttorney = CType(Me.fg.Rows(Me.fg.Row).UserData, cCaseParty)
            Else
                Me.CurrentAttorney = Nothing
            End If

            If Me.fg.Col = GridColumns.OtherInfomration Then  'be completely sure case party row item is editable before enabling the button
                Me.fg.Cols(GridColumns.OtherInfomration).AllowEditing = (Not Me.fg.Rows(Me.fg.Row).UserData Is Nothing) AndAlso TypeOf (Me.fg.Rows(Me.fg.Row).UserData) Is cCaseParty AndAlso _
                    CType(Me.fg.Rows(Me.fg.Row).UserData, cCaseParty).PrimaryPartyType = "ATT" AndAlso Not String.IsNullOrEmpty(Convert.ToString(Me.fg.Rows(Me.fg.Row)("OtherInformation")))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The "..." button opens the attorney other-information dialog. On OK it rebuilds only that
    ''' cell's text from the case party's deactivate and create dates, without a full reload.
    ''' </summary>
    Private Sub fg_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.CellButtonClick
        If Me.FENRIZACollectionTypeName = GetType(cCaseParty).Name Then
            If Not Me.fg.Rows(e.Row).UserData Is Nothing AndAlso TypeOf (Me.fg.Rows(e.Row).UserData) Is cCaseParty Then
                Dim casep As cCaseParty = CType(Me.fg.Rows(e.Row).UserData, cCaseParty)
                Select Case casep.CasePartyType
                    Case "ATT"
                        Using editAttorneyOtherInfo As New frmEditAttorneyOtherInformation()
                            editAttorneyOtherInfo.CaseParty = casep
                            If editAttorneyOtherInfo.ShowDialog = DialogResult.OK Then
                                Dim attorneyInfo As String = String.Empty
                                If Not casep.DeactivateDate = Date.MinValue Then
                                    attorneyInfo &= String.Format("(Deactivated {0}) ", casep.DeactivateDate.ToShortDateString)
                                End If
                                If Not casep.CreateDate = DateTime.MinValue Then
                                    attorneyInfo &= String.Format("({0} {1}) ", CourtGlobal.Globals.Settings.CasePartyAttorneyAppointedText, casep.CreateDate.ToShortDateString)
                                End If
                                Me.fg.Rows(e.Row).Item("OtherInformation") = attorneyInfo.Trim
                            End If
                        End Using
                End Select
            End If
        End If
    End Sub

#End Region

#Region " fg cell set up routines "
    ''' <summary>
    ''' Lazy cache for AttorneyTypeComboList. An empty string means not built yet, so an empty
    ''' lookup table is queried again on each read.
    ''' </summary>
    Private _attorneyTypeComboList As String = String.Empty
    Private ReadOnly Property AttorneyTypeComboList() As String
        Get
            If _attorneyTypeComboList.Length = 0 Then
                _attorneyTypeComboList = GetComboList()
            End If
            Return _attorneyTypeComboList
        End Get
    End Property
    ''' <summary>
    ''' Joins the CasePartySubType descriptions, uppercased, with "|"; for example, two lookups give
    ''' "A|B". The Using block disposes the fetched lookup collection. On error the message is shown
    ''' and whatever was built so far is returned.
    ''' </summary>
    Public Function GetComboList() As String
        Dim theReturn As New StringBuilder

        Try
            Using lookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("CasePartySubType", "", "")
                For Each lk As cLookup In lookups
                    If theReturn.ToString.Length = 0 Then
                        theReturn.Append(lk.Description.ToUpper)
                    Else
                        theReturn.Append("|")
                        theReturn.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return theReturn.ToString
    End Function

    ''' <summary>
    ''' Same pattern for RelationshipType descriptions, used by the Type column of relationship
    ''' rows.
    ''' </summary>
    Public Function GetRelationshipTypeComboList() As String
        Dim theReturn As New StringBuilder

        Try
            Using lookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("RelationshipType", "", "")
                For Each lk As cLookup In lookups
                    If theReturn.ToString.Length = 0 Then
                        theReturn.Append(lk.Description.ToUpper)
                    Else
                        theReturn.Append("|")
                        theReturn.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return theReturn.ToString
    End Function
    ''' <summary>
    ''' Same pattern for WitnessType descriptions, loaded when the family code row starts editing.
    ''' </summary>
    Public Function GetWitnessTypeComboList() As String
        Dim theReturn As New StringBuilder

        Try
            Using lookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("WitnessType", "", "")
                For Each lk As cLookup In lookups
                    If theReturn.ToString.Length = 0 Then
                        theReturn.Append(lk.Description.ToUpper)
                    Else
                        theReturn.Append("|")
                        theReturn.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return theReturn.ToString
    End Function

#End Region

#Region " Edit Case Party Attorney Button Methods "
    ''' <summary>
    ''' The attorney the context menu acts on. It is set in ActivateCMSAttorney and cleared after
    ''' each menu action, or when the menu closes without an enabled item being clicked.
    ''' </summary>
    Private _editingCMSAttorneyCaseParty As cCaseParty = Nothing
    Private Sub fg_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseClick
        If Me.FENRIZACollectionTypeName = GetType(cCaseParty).Name Then
            ' The menu targets the currently selected row, not the row under the pointer, and only
            ' for ATT case parties in attorney mode.
            If e.Button = MouseButtons.Right AndAlso Me.fg.Row >= 0 Then
                Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows(Me.fg.Row)
                If TypeOf (row.UserData) Is cCaseParty Then
                    Dim casep As cCaseParty = DirectCast(row.UserData, cCaseParty)
                    If casep.CasePartyType = "ATT" Then
                        Me.ActivateCMSAttorney(casep, e.X, e.Y)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables Activate only for a deactivated attorney, and Deactivate and MakePrimary only for an
    ''' active one. It then shows the menu at the click point converted from grid to screen
    ''' coordinates.
    ''' </summary>
    Private Sub ActivateCMSAttorney(ByVal cp As cCaseParty, ByVal x As Integer, ByVal y As Integer)
        Try
            If cp IsNot Nothing Then
                Me._editingCMSAttorneyCaseParty = cp
                ' set menu item enabled of deactivate vs activate
                If cp.DeactivateDate <> Date.MinValue Then
                    Me.cmsAttorney.Items("Activate").Enabled = True
                    Me.cmsAttorney.Items("Deactivate").Enabled = False
                    Me.cmsAttorney.Items("MakePrimary").Enabled = False
                Else
                    Me.cmsAttorney.Items("Activate").Enabled = False
                    Me.cmsAttorney.Items("Deactivate").Enabled = True
                    Me.cmsAttorney.Items("MakePrimary").Enabled = True
                End If
                Me._buttonClicked = False
                Dim p As New Point(x, y)
                Dim pscreen As Point = Me.fg.PointToScreen(p)
                Me.cmsAttorney.Show(pscreen)
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Records that an enabled item was chosen, so the Closing handler keeps the target attorney.
    ''' </summary>
    Private Sub cmsAttorney_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsAttorney.ItemClicked
        If e.ClickedItem.Enabled Then
            Me._buttonClicked = True
        End If
    End Sub

    ''' <summary>
    ''' Closing without a chosen item drops the target. The flag is reset either way so the next
    ''' menu opening starts clean.
    ''' </summary>
    Private Sub cmsAttorney_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles cmsAttorney.Closing
        If Not Me._buttonClicked Then
            'if nothing was selected then nothing was edited.
            Me._editingCMSAttorneyCaseParty = Nothing
        End If
        Me._buttonClicked = False
    End Sub

    Private _buttonClicked As Boolean = False
    Private Sub btnEditEmails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditEmails.Click

        ' Edits the attorney's emails in a dialog. On OK the party and the case party are saved
        ' and the attorney rows are rebuilt directly with ClearFG and DisplayPartyAttorneys, which
        ' leaves height and selection as they were.
        If Me._editingCMSAttorneyCaseParty IsNot Nothing Then
            Using f As frmGeneric = New frmGeneric
                f.Name = "frmCasePartyEmailGrid"
                Dim ucpeg As ucCasePartyEmailGrid = New ucCasePartyEmailGrid(Me._editingCMSAttorneyCaseParty.Party.PartyEMails, Me._editingCMSAttorneyCaseParty.CasePartyEmailAddresss)
                ucpeg.LoadPartyEmails()
                f.Width = 200
                f.Height = 200
                f.MainContainer.Controls.Add(ucpeg)
                ucpeg.Dock = DockStyle.Fill

                f.StartPosition = FormStartPosition.CenterScreen
                f.Text = "Party Emails"

                If f.ShowDialog = DialogResult.OK Then
                    Me._editingCMSAttorneyCaseParty.Party.Save()
                    Me._editingCMSAttorneyCaseParty.Save()
                    Me.ClearFG()
                    Me.DisplayPartyAttorneys()
                End If
            End Using
        End If
    End Sub

    Private Sub Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Activate.Click
        If Me._editingCMSAttorneyCaseParty IsNot Nothing Then
            ' The permission check uses CurrentAttorney's type, which the last selection change
            ' set, while the action applies to the right-clicked attorney.
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & Me.CurrentAttorney.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & Me.CurrentAttorney.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Me.CaseParty.ActivateAttorney(Me._editingCMSAttorneyCaseParty)
            RaiseEvent AttorneyChanged(Me.CaseParty, EventArgs.Empty)
        End If
        ' The target is cleared and the grid reloaded even when there was no target, so the list
        ' always reflects the latest activation state.
        Me._editingCMSAttorneyCaseParty = Nothing
        Me.LoadFG()
    End Sub

    Private Sub Deactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deactivate.Click
        If Me._editingCMSAttorneyCaseParty IsNot Nothing Then
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & Me.CurrentAttorney.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & Me.CurrentAttorney.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Me.CaseParty.DeactivateAttorney(Me._editingCMSAttorneyCaseParty)
            RaiseEvent AttorneyChanged(Me.CaseParty, EventArgs.Empty)
        End If
        Me._editingCMSAttorneyCaseParty = Nothing
        Me.LoadFG()
    End Sub

    Private Sub MakePrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakePrimary.Click
        ' Needs both a menu target and a selected attorney, because the permission check reads
        ' CurrentAttorney.
        If Me._editingCMSAttorneyCaseParty IsNot Nothing AndAlso Me.CurrentAttorney IsNot Nothing Then
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & Me.CurrentAttorney.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & Me.CurrentAttorney.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Me.CaseParty.MakeAttorneyPrimaryAttorney(Me._editingCMSAttorneyCaseParty)
            RaiseEvent AttorneyChanged(Me.CaseParty, EventArgs.Empty)
        End If
        Me._editingCMSAttorneyCaseParty = Nothing
        Me.LoadFG()
    End Sub


    ''' <summary>
    ''' Shows the attorney's case party details in a modal generic form; nothing is saved.
    ''' </summary>
    Private Sub btnViewAttorneyInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAttorneyInfo.Click
        If Me._editingCMSAttorneyCaseParty IsNot Nothing Then
            Using f As New frmGeneric
                f.Name = "frmDisplayAttorneyInfo_Child"
                f.Text = "Attorney " & Me._editingCMSAttorneyCaseParty.ProperName
                Dim ucpd As New ucCasePartiesDetail(Me._editingCMSAttorneyCaseParty)
                ucpd.Dock = DockStyle.Fill
                f.MainContainer.Controls.Add(ucpd)

                f.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Opens the party editor in case-party context with this control's ReadOnly setting. On OK,
    ''' and only when not read-only, the edited party replaces the case party's Party, is saved, and
    ''' a PartyEdited property change is raised on the case.
    ''' </summary>
    Private Sub btnEditAttorneyInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAttorneyInfo.Click
        If Me._editingCMSAttorneyCaseParty IsNot Nothing Then
            With Me._editingCMSAttorneyCaseParty
                Using frm As New frmEditParty(.Party, Me.CaseObject)
                    frm.ReadOnly = Me.ReadOnly
                    frm.IsCaseParty = True
                    frm.CasePartyID = Me._editingCMSAttorneyCaseParty.CasePartyID
                    frm.PartyTypeCode = Me._editingCMSAttorneyCaseParty.CasePartyType
                    frm.LoadPartyInformation()
                    Application.UseWaitCursor = False
                    If frm.ShowDialog = DialogResult.OK AndAlso Me.ReadOnly = False Then
                        Me._editingCMSAttorneyCaseParty.Party = frm.Party
                        Me._editingCMSAttorneyCaseParty.Party.Save()
                        Me.CaseObject.RaiseThePropertyChangedEvent(Me.CaseObject, New System.ComponentModel.PropertyChangedEventArgs("PartyEdited"))
                    End If
                End Using
            End With

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Pointer X positions in the header grid, captured at the start and end of a column drag;
    ''' their difference is the resize distance.
    ''' </summary>
    Private xstart As Integer = 0
    Private xend As Integer = 0

    Private Sub fgHeader_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgHeader.AfterResizeColumn
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = Me.fgHeader.HitTest
        Me.xend = ht.X
        ' New width is the body grid column's width plus the drag distance. A 100 pixel column
        ' dragged from x=250 to x=280 becomes 130, and any negative result is raised to 1.
        Dim newWidth As Integer = Me.fg.Cols(e.Col).Width + (Me.xend - Me.xstart)
        If newWidth < 0 Then newWidth = 1
        RaiseEvent ColumnResized(newWidth, e.Col)
    End Sub

    Private Sub fgHeader_BeforeResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgHeader.BeforeResizeColumn
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = Me.fgHeader.HitTest
        Me.xstart = ht.X
    End Sub

    ''' <summary>
    ''' Clears row UserData, disposes the editors created by this control, and nulls the WithEvents
    ''' fields, which detaches the event handlers from the business objects.
    ''' </summary>
    Private Sub ucCasePartyChildCollection_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.ClearFG()
        If Me.ttbCourtAttorneyAndJudgeEditor IsNot Nothing Then
            Me.ttbCourtAttorneyAndJudgeEditor.Dispose()
        End If
        If editorCheckBox IsNot Nothing Then
            editorCheckBox.Dispose()
            editorCheckBox = Nothing
        End If
        If Me.editorDatePicker IsNot Nothing Then
            Me.editorDatePicker.Dispose()
            editorDatePicker = Nothing
        End If
        Me.ttbCourtAttorneyAndJudgeEditor = Nothing
        Me._party = Nothing
        Me._currentAttorney = Nothing
        Me._case = Nothing
        Me._caseparty = Nothing
    End Sub

End Class
