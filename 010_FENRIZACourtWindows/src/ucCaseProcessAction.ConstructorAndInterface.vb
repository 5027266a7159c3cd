' Hosts the editing surface for one case process action and moves charge selections between the
' grids and the business objects. The constructor fills blank order and issue dates with the
' database clock, lays out the group boxes, and caps the date pickers at that same moment. Most
' work splits into a single-case path over fgCharges and a multi-case path that also walks
' fgCases. The split depends on the AllowMultiCaseActiveProcesses setting and on the action type's
' EnableMultiCase flag. SetCharges copies grid choices onto process actions, and SaveCaseCharges
' later stamps and saves the related charges.
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports System.ComponentModel
Imports FENRIZALib.Conversion

#Region "Imports Directives"

#End Region

Partial Public Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region " Windows Form Designer generated code "

    Private WithEvents ugbIssueInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbExecuteInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbBondInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbRearrest As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCases As Infragistics.Win.Misc.UltraGroupBox

#End Region

#Region "Class constants and structures"

#End Region

#Region "Class variables"

    ''' <summary>
    ''' Backs the Shadows Name property, so callers using ICaseProcessAction read this string rather
    ''' than the Control.Name of the user control.
    ''' </summary>
    Protected _controlName As String = "ucCaseProcessAction"
    ''' <summary>
    ''' Built when the control is created, from the global database and globals objects.
    ''' </summary>
    Protected mcCaseBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
    Protected _loadingChargeGrid As Boolean = False
    Protected _loadingissueaddr As Boolean = False
#End Region

#Region "Class properties"

    ''' <summary>
    ''' Shadows hides the inherited control Name; only references typed as this class or as the
    ''' interface reach this version.
    ''' </summary>
    Public Shadows Property Name() As String Implements ICaseProcessAction.Name
        Get
            Return _controlName
        End Get
        Set(ByVal Value As String)
            _controlName = Value
        End Set
    End Property

    Public Property VisibleState() As Boolean Implements ICaseProcessAction.VisibleState
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' True only when CaseCount is two or more, for example 2 gives True and 1 or 0 gives False.
    ''' </summary>
    Public ReadOnly Property MultipleCasesListed() As Boolean Implements ICaseProcessAction.MultipleCasesListed
        Get
            Return CaseCount > 1
        End Get
    End Property

    Private Property CaseCount() As Integer
        Get
            Return _caseCount
        End Get
        Set(value As Integer)
            _caseCount = value
        End Set
    End Property

#End Region

#Region "Class methods"

    Public Sub BringToFrontCall() Implements ICaseProcessAction.BringToFrontCall
        BringToFront()
    End Sub
    ''' <summary>
    ''' Uses the same three-part test as SetupOrRefreshUI and SetCharges, so saving follows the same
    ''' layout the user is looking at.
    ''' </summary>
    Public Sub SaveCaseCharges() Implements ICaseProcessAction.SaveCaseCharges
        If CType(Globals.Settings, Court.Business.cBaseSettings).AllowMultiCaseActiveProcesses _
            AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase Then
            SaveCaseCharges_MultiCase()
        Else
            SaveCaseCharges_SingleCase()
        End If
    End Sub
    ''' <summary>
    ''' Saves only rows whose Related cell is checked and whose UserData holds a cCaseCharge;
    ''' unchecked rows keep whatever CaseProcessActionID they already had.
    ''' </summary>
    Public Sub SaveCaseCharges_SingleCase()
        Dim lcCaseCharge As cCaseCharge
        With fgCharges
            For Each lcrow As C1.Win.C1FlexGrid.Row In .Rows
                If CBoolFromObj(lcrow("Related")) Then
                    lcCaseCharge = TryCast(lcrow.UserData, cCaseCharge)
                    If lcCaseCharge IsNot Nothing Then
                        lcCaseCharge.CaseProcessActionID = CaseProcessAction.CaseProcessActionID
                        lcCaseCharge.Save()
                    End If
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Walks every listed case, not the charge grid, and saves each of the case's charges that
    ''' appears on that case's matching process action.
    ''' </summary>
    Public Sub SaveCaseCharges_MultiCase()
        For Each lcRow As C1.Win.C1FlexGrid.Row In fgCases.Rows
            If lcRow.UserData IsNot Nothing Then
                Dim lcCase As cCase = TryCast(lcRow.UserData, cCase)
                ' When no related action exists for the case being edited, the current action
                ' stands in, so its own charges are still found.
                Dim lcCaseProcessAction As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(lcCase.CaseID)
                If lcCaseProcessAction Is Nothing And lcCase.CaseID = CaseProcessAction.CaseID Then
                    lcCaseProcessAction = CaseProcessAction
                End If

                'charges that belong to this case
                For Each lcCaseCharge As cCaseCharge In lcCase.CaseCharges
                    ' Stays False for a charge on another case that has no related action, so that
                    ' charge is skipped.
                    Dim isUsedOnCPA As Boolean = False
                    'if we found a corresponding case process action then check it to see if the charge is included in it 
                    If lcCaseProcessAction IsNot Nothing Then
                        isUsedOnCPA = lcCaseProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(lcCaseCharge)
                        'otherwise, use main case process action and see if the charge is included on it
                    ElseIf lcCase.CaseID = CaseProcessAction.CaseID Then
                        isUsedOnCPA = CaseProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(lcCaseCharge)
                    End If
                    'if the charge is on the cpa then save it
                    If isUsedOnCPA Then
                        lcCaseCharge.CaseProcessActionID = lcCaseProcessAction.CaseProcessActionID
                        lcCaseCharge.Save()
                    End If
                Next
            End If
        Next
    End Sub

#Region "Container Related Properties, Events, and Methods"

    ''' <summary>
    ''' Passes straight through to the base Dock so containers can dock the control through the
    ''' interface.
    ''' </summary>
    Public Overrides Property Dock() As System.Windows.Forms.DockStyle Implements ICaseProcessAction.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal Value As System.Windows.Forms.DockStyle)
            MyBase.Dock = Value
        End Set
    End Property

#End Region

#Region "Parent Related Properties, Events, and Methods"

    ''' <summary>
    ''' Follows ClassObject to its parent collection and then to that collection's parent item;
    ''' returns Nothing if any link in the chain is missing.
    ''' </summary>
    Public ReadOnly Property ParentCase() As cCase
        Get
            Dim lcCase As cCase = Nothing
            If ClassObject IsNot Nothing AndAlso ClassObject.ParentCollection IsNot Nothing AndAlso ClassObject.ParentCollection.ParentItem IsNot Nothing Then
                lcCase = CType(ClassObject.ParentCollection.ParentItem, cCase)
            End If
            Return lcCase
        End Get
    End Property

    ''' <summary>
    ''' With a parent case, the list comes from that case's court type and is Nothing when the court
    ''' type is missing; with no parent case, the global list is used.
    ''' </summary>
    Public ReadOnly Property ProcessActionTypes() As cProcessActionTypes
        Get
            Dim lcProcessActionType As cProcessActionTypes = Nothing
            If ParentCase IsNot Nothing Then
                If ParentCase.CourtType IsNot Nothing Then
                    lcProcessActionType = ParentCase.CourtType.ProcessActionTypes
                End If
            Else
                lcProcessActionType = Globals.ProcessActionTypes
            End If
            Return lcProcessActionType
        End Get
    End Property


#End Region

#End Region

#Region "Class ucCaseProcessAction"
    Public Sub New(ByRef pcCaseProcessAction As cCaseProcessAction)
        MyBase.New(pcCaseProcessAction)
        InitializeComponent()
        ' One database timestamp feeds both the default dates and the picker limits, so a
        ' defaulted date never exceeds its own maximum.
        Dim ld As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        ' Comparing a Date to Nothing tests for the default Date value, so only dates that were
        ' never set are replaced.
        If pcCaseProcessAction.OrderDate = Nothing Then
            pcCaseProcessAction.OrderDate = ld
        End If
        If pcCaseProcessAction.IssueDate = Nothing Then
            pcCaseProcessAction.IssueDate = ld
        End If
        ' Lays out the groups before SetRequireEventInfo runs, so the required-field setup sees
        ' the final single-case or multi-case layout.
        Me.SetupOrRefreshUI()
        SetRequireEventInfo()
        'issue info ui 'make sure max date is set
        Me.ptgdbIssueDate.MaxDate = ld
        Me.ptgdbOrderDate.MaxDate = ld
        Me.ptgdbExecuteDate.MaxDate = ld

        Me._toolstripHandler = AddressOf Me.toolClick
    End Sub
    ''' <summary>
    ''' Keeps the UI in step when properties change on the bound object; the handled property names
    ''' are matched as exact strings.
    ''' </summary>
    Private Sub ClassObjectChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles MyBase.ClassValueChanged
        Select Case e.PropertyName
            ' A new action type can flip the multi-case flag, so layout, default fields and
            ' required fields are all rebuilt in that order.
            Case "ProcessActionTypeID"
                SetupOrRefreshUI()
                PrepopulateDefaultFields()
                SetRequireEventInfo()
            Case "IssuedToPartyID"
                CType(Me.cboIssuedToParty, FENRIZA.DradaNo.FENRIZAComboBox).SelectedValue = CaseProcessAction.IssuedToPartyID
                'no need to update the address, the Issued to Party UI should change it like the issue addr in arrest info when the party name is selected in that case
            Case "IssuedToPartyAddressID"
                Me.cboIssuedToPartyAddressID.SelectedValue = CaseProcessAction.IssuedToPartyAddressID
            Case "RequestedByPartyID"
                CType(Me.cboRequestedByParty, FENRIZA.DradaNo.FENRIZAComboBox).SelectedValue = CaseProcessAction.RequestedByPartyID
            Case "RequestedByAddressID"
                Me.cboRequestedByPartyAddress.SelectedValue = CaseProcessAction.RequestedByAddressID
        End Select
    End Sub

    Public ReadOnly Property CaseProcessAction() As cCaseProcessAction Implements ICaseProcessAction.CaseProcessAction
        Get
            Return DirectCast(Me._ClassObject, cCaseProcessAction)
        End Get
    End Property

    Public ReadOnly Property CaseParties() As cCaseParties
        Get
            Return Me.CaseProcessAction.ParentCase.CaseParties.GetNonJudgeParties
        End Get
    End Property

    ''' <summary>
    ''' Looks the auto docket up once and caches it; a result with CaseDocketID 0 counts as not
    ''' found.
    ''' </summary>
    Private ReadOnly Property AutoCaseDocket() As cCaseDocket
        Get
            If mcAutoDocketCaseDocket Is Nothing Then
                mcAutoDocketCaseDocket = Me.CaseProcessAction.ParentCase.CaseDockets.FindAutoDocket(CaseProcessAction)
                If mcAutoDocketCaseDocket.CaseDocketID = 0 Then
                    ' The not-found result is disposed and the cache reset, so the next read
                    ' searches again instead of returning an empty docket.
                    mcAutoDocketCaseDocket.Dispose()
                    mcAutoDocketCaseDocket = Nothing
                End If
            End If
            Return mcAutoDocketCaseDocket
        End Get
    End Property

    'add a new function for setting up the controls
    Private Sub SetupOrRefreshUI()
        ' Multi-case layout needs all three: the global setting, a non-null action type, and
        ' EnableMultiCase on that type.
        If CType(Globals.Settings, Court.Business.cBaseSettings).AllowMultiCaseActiveProcesses _
            AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase Then
            With Me
                ' In multi-case mode the charges group takes the rearrest group's column, leaving
                ' room for the cases grid.
                .ugbCharges.Left = .ugbRearrest.Left
                .ugbCharges.Width = .ugbRearrest.Width
                SetCaseInfo()
                Dim row As Integer = fgCases.Row
                ' A negative row means fgCases has no current row, so every charge is shown
                ' instead of one case's charges.
                If row >= 0 Then
                    Dim lcCase As cCase = TryCast(fgCases.Rows(row).UserData, cCase)
                    SetChargeInfoForCase(lcCase)
                Else
                    SetChargeInfo()
                End If
                ' Recomputed after the grids are filled, so the total reflects the charges just
                ' loaded.
                UpdateCPATotalBondAmount()
            End With
        Else
            SetChargeInfo()
            ugbCases.Visible = False
            ugbCharges.Left = ugbIssueInfo.Left
            ' In single-case mode the charges group spans both columns; the extra 10 pixels covers
            ' the gap between them.
            ugbCharges.Width = ugbIssueInfo.Width + ugbRearrest.Width + 10
        End If
    End Sub
    Public Function GetCaseChargesCount() As Integer Implements ICaseProcessAction.GetCaseChargesCount
        ' Excludes the fixed header rows, for example 5 rows with 1 fixed gives 4 charges.
        Return fgCharges.Rows.Count - fgCharges.Rows.Fixed
    End Function
    Public Sub SetCharges() Implements ICaseProcessAction.SetCharges
        If CType(Globals.Settings, Court.Business.cBaseSettings).AllowMultiCaseActiveProcesses _
            AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase Then
            SetCharges_MultiCase()
        Else
            SetCharges_SingleCase()
        End If
    End Sub
    ''' <summary>
    ''' Does nothing unless the court type's presentation shows charges.
    ''' </summary>
    Public Sub SetCharges_SingleCase()
        Dim lcCharge As cCaseCharge = Nothing
        If Me.CaseProcessAction.ParentCaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then
            With fgCharges
                For Each lcRow As C1.Win.C1FlexGrid.Row In .Rows
                    lcCharge = TryCast(lcRow.UserData, cCaseCharge)
                    If lcCharge IsNot Nothing Then
                        ' A checked cell adds the charge with its bond, release option and
                        ' extradition radius; an unchecked cell removes the charge from this
                        ' action.
                        If CBoolFromObj(lcRow(1)) Then
                            CaseProcessAction.AddCPACaseCharge(lcCharge)
                            CaseProcessAction.SetBondAmountOnCPACC(lcCharge, CDecFromObj(lcRow(5)))
                            ' A blank cell clears the release option; a description that is not
                            ' found in the ReleaseOptions lookup leaves the current value
                            ' unchanged.
                            If lcRow(6).ToString.Trim.Length() = 0 Then
                                CaseProcessAction.SetReleaseOptionOnCPACC(lcCharge, String.Empty)
                            ElseIf Globals.Lookups.GetByDescription(StringFromObject(lcRow(6)), "ReleaseOptions") IsNot Nothing Then
                                CaseProcessAction.SetReleaseOptionOnCPACC(lcCharge, Globals.Lookups.GetByDescription(StringFromObject(lcRow(6)), "ReleaseOptions").Code)
                            End If
                            ' Column 7 follows the same blank, found and not-found rules against
                            ' the ExtraditionRadius lookup.
                            If lcRow(7).ToString.Trim.Length() = 0 Then
                                CaseProcessAction.SetExtraditionRadiusOnCPACC(lcCharge, String.Empty)
                            ElseIf Globals.Lookups.GetByDescription(StringFromObject(lcRow(7)), "ExtraditionRadius") IsNot Nothing Then
                                CaseProcessAction.SetExtraditionRadiusOnCPACC(lcCharge, Globals.Lookups.GetByDescription(StringFromObject(lcRow(7)), "ExtraditionRadius").Code)
                            End If
                        Else
                            CaseProcessAction.RemoveCPACaseCharge(lcCharge)
                        End If
                    End If
                Next
            End With
            ' Only an action that already has a positive ID is saved here; a new action keeps its
            ' charge changes in memory.
            If CaseProcessAction.CaseProcessActionID > 0 Then
                CaseProcessAction.Save()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies grid choices to the process action found on each charge's own case, matched by the
    ''' current action's warrant number.
    ''' </summary>
    Public Sub SetCharges_MultiCase()
        Dim lcCase As cCase = Nothing
        Dim lcCaseProcessAction As cCaseProcessAction = Nothing
        Dim lcCharge As cCaseCharge = Nothing
        If Me.CaseProcessAction.ParentCaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then
            With fgCharges
                For Each lcRow As C1.Win.C1FlexGrid.Row In .Rows
                    lcCharge = TryCast(lcRow.UserData, cCaseCharge)
                    If lcCharge IsNot Nothing Then
                        'this gives us the needed case and we can look at all cases caseprocessactions
                        lcCase = lcCharge.ParentCase

                        'if we don't already have a valid cpa then find the correct one
                        If lcCaseProcessAction Is Nothing Then
                            For Each lcCpa As cCaseProcessAction In lcCase.CaseProcessActions
                                ' A blank warrant number on the current action never matches; when
                                ' several actions share the number, the last one in the loop is
                                ' kept.
                                If Not String.IsNullOrEmpty(CaseProcessAction.WarrantNumber) _
                                    And String.Equals(lcCpa.WarrantNumber, CaseProcessAction.WarrantNumber) Then
                                    lcCaseProcessAction = lcCpa
                                End If
                            Next
                            If lcCaseProcessAction Is Nothing Then
                                ' Rows that come before any match are skipped, so their checkbox
                                ' state is not applied.
                                Continue For
                            End If
                        End If
                        If CBoolFromObj(lcRow(1)) Then
                            lcCaseProcessAction.AddCPACaseCharge(lcCharge)
                            lcCaseProcessAction.SetBondAmountOnCPACC(lcCharge, CDecFromObj(lcRow(5)))
                            If lcRow(6).ToString.Trim.Length() = 0 Then
                                lcCaseProcessAction.SetReleaseOptionOnCPACC(lcCharge, String.Empty)
                            ElseIf Globals.Lookups.GetByDescription(StringFromObject(lcRow(6)), "ReleaseOptions") IsNot Nothing Then
                                lcCaseProcessAction.SetReleaseOptionOnCPACC(lcCharge, Globals.Lookups.GetByDescription(StringFromObject(lcRow(6)), "ReleaseOptions").Code)
                            End If
                            If lcRow(7).ToString.Trim.Length() = 0 Then
                                lcCaseProcessAction.SetExtraditionRadiusOnCPACC(lcCharge, String.Empty)
                            ElseIf Globals.Lookups.GetByDescription(StringFromObject(lcRow(7)), "ExtraditionRadius") IsNot Nothing Then
                                lcCaseProcessAction.SetExtraditionRadiusOnCPACC(lcCharge, Globals.Lookups.GetByDescription(StringFromObject(lcRow(7)), "ExtraditionRadius").Code)
                            End If
                        Else
                            lcCaseProcessAction.RemoveCPACaseCharge(lcCharge)
                        End If
                    End If
                Next
            End With
            ' Saves only the one action that was found, and only when it already exists in the
            ' database.
            If lcCaseProcessAction IsNot Nothing AndAlso lcCaseProcessAction.CaseProcessActionID > 0 Then
                lcCaseProcessAction.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skips the work once the grid is disposed or disposing, which can happen while the control is
    ''' being torn down.
    ''' </summary>
    Private Sub ClearfgCharges()
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            For lir As Integer = 0 To fgCharges.Rows.Count - 1
                ' Clears UserData on every row, header rows included, so no business objects stay
                ' attached to the grid.
                fgCharges.Rows(lir).UserData = Nothing
            Next
            ' Cutting the row count back to the fixed rows removes all data rows but keeps the
            ' column headers.
            fgCharges.Rows.Count = fgCharges.Rows.Fixed
        End If
    End Sub
#End Region

End Class
