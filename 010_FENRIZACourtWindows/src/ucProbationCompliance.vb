' Shows case compliance records in fg and, for the selected compliance, its required-amount
' entries in fgChild, writing cell edits back to the business objects and saving them. Each row
' keeps its business object in UserData, and RefreshRow and RefreshRowChild copy that object's
' values into the cells. Assigning Compliances saves the previous collection and calls LoadFG,
' which rebuilds fg. Selecting a row sets CurrentCompliance, which reloads fgChild through
' SetChildGrid. Change events from the selected compliance and from the parent case refresh the
' matching row, and when ProbationCase is set and a matching active docket code exists they also
' add a docket entry.
Option Explicit On
Option Strict On

Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Public Class ucProbationCompliance
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Private Constants & Enums"
    ''' <summary>
    ''' Values are used directly as column indexes into fg, so Fixed is column 0, ComplianceType 1
    ''' and so on up to CompleteDate 9; the order here must match the column order of fg.
    ''' </summary>
    Private Enum ecol
        Fixed
        ComplianceType
        RequiredAmount
        RequiredUnits
        RequiredBalance
        CreateDate
        Comment
        RequiredBy
        Complete
        CompleteDate
    End Enum

    ''' <summary>
    ''' Column indexes into fgChild: ReceivedDate is 1 up to Comment 5. fg_BeforeEdit and
    ''' fgChild_AfterEdit select on the literals 1 to 5 rather than these names, so renumbering here
    ''' also means changing those literals.
    ''' </summary>
    Private Enum ecolChild
        Fixed
        ReceivedDate
        StartDate
        EndDate
        ReceivedAmount
        Comment
    End Enum
#End Region

#Region "Private Control Variables"
    Private WithEvents _ucSingle As ucPartyEmploymentSingle = Nothing
#End Region

#Region "Private Variables"
    ''' <summary>
    ''' Declared WithEvents so its ChildChanged event can refresh rows. LoadFG also appends this
    ''' case's compliances after those from Compliances.
    ''' </summary>
    Private WithEvents _parentProbationCase As cCase = Nothing
    ''' <summary>
    ''' Case that receives docket entries when a compliance changes; while it is Nothing, no docket
    ''' entries are added.
    ''' </summary>
    Private ProbationCase As cCase = Nothing
    Private _compliances As cCaseCompliances = Nothing
    ''' <summary>
    ''' Declared WithEvents, so assigning a new compliance moves the PropertyChanged and
    ''' ChildChanged handlers from the old object to the new one.
    ''' </summary>
    Private WithEvents _currentCompliance As cCaseCompliance = Nothing
#End Region

#Region "Public Properties"
    Public Property Compliances() As cCaseCompliances
        Get
            Return _compliances
        End Get
        Set(ByVal value As cCaseCompliances)
            ' The outgoing collection is saved only when it is replaced by a different instance.
            ' Reassigning the same instance skips the save but still reloads the display.
            If Not _compliances Is Nothing AndAlso Not _compliances Is value Then
                _compliances.Save()
            End If

            _compliances = value

            Me.SetupDisplay()
        End Set
    End Property

    Private Property CurrentCompliance() As cCaseCompliance
        Get
            Return _currentCompliance
        End Get
        Set(ByVal value As cCaseCompliance)
            ' Setting this reloads fgChild. Nothing empties fgChild and turns editing off there.
            _currentCompliance = value
            Me.SetChildGrid()
        End Set
    End Property
#End Region

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' This single date editor is shared by three columns in fg and three in fgChild. fgChild's
    ''' BeforeEdit preloads its Value from the selected amount.
    ''' </summary>
    Private pdbDate As New FENRIZA.GalsaLix.CourtDateBox

    Public Sub New()
        ' This constructor never calls SetStyles, so no date editors are attached. No rows load
        ' until Compliances is set or RefreshControl runs.
        MyBase.New(Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal pcompliances As cCaseCompliances, _
                    ByVal pcase As cCase, ByVal probcase As cCase)

        ' pcompliances must not be Nothing, because ToBaseCollection is called on it before
        ' anything else.
        MyBase.New(pcompliances.ToBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both cases are stored before Compliances is assigned, because that assignment runs
        ' LoadFG, which reads _parentProbationCase.
        _parentProbationCase = pcase

        ProbationCase = probcase

        ' Editors must be attached before the Compliances assignment below loads the rows.
        Me.SetStyles()

        Me.Compliances = pcompliances

    End Sub

#End Region

#Region "Private Event Handlers"
    Private Sub _parentProbationCase_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _parentProbationCase.ChildChanged
        Dim xrow As Row = Nothing

        ' A row is refreshed only when the changed child is a compliance that is already shown in
        ' fg; other children are ignored.
        If TypeOf e.Item Is cCaseCompliance Then

            xrow = GetRow(CType(e.Item, cCaseCompliance))

            If Not xrow Is Nothing Then RefreshRow(xrow.Index)

        End If
    End Sub

    Private Sub _currentCompliance_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _currentCompliance.ChildChanged
        Dim docketcode As cDocketCode = Nothing

        ' A docket entry is added only for required-amount children, only when a property name is
        ' supplied, and only when ProbationCase is set. The docket code is the first active one
        ' whose trimmed, lower-cased DefaultImage matches the given text.
        If TypeOf e.Item Is cCaseComplianceRequiredAmount AndAlso e.PropertyName.Trim.Length > 0 AndAlso Not ProbationCase Is Nothing Then

            docketcode = (From x As cDocketCode In CourtGlobal.Globals.DocketCodes Where x.DefaultImage.Trim.ToLower = "probationcompliancerequiredamountchanged" AndAlso x.Active).FirstOrDefault

            If Not docketcode Is Nothing Then
                Me.ProbationCase.CaseDockets.AddDocketCodeWithParseComplete(docketcode, e.PropertyName, ProbationCase, Me.CurrentCompliance)
            End If
        End If
    End Sub

    Private Sub _currentCompliance_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentCompliance.PropertyChanged
        Dim currrow As Row = Nothing
        Dim docketcode As cDocketCode = Nothing

        ' Exits before any fg access when fg is disposed or being disposed, because property
        ' changes can still arrive after the control is torn down.
        If Bugoff() = True Then Exit Sub

        currrow = GetRow(Me.CurrentCompliance)

        If Not currrow Is Nothing Then RefreshRow(currrow.Index)

        ' The row refresh above happens for every change. The docket entry needs a non-blank
        ' property name, a ProbationCase, and an active docket code with the matching
        ' DefaultImage.
        If e.PropertyName.Trim.Length > 0 AndAlso Not ProbationCase Is Nothing Then

            docketcode = (From x As cDocketCode In CourtGlobal.Globals.DocketCodes Where x.DefaultImage.Trim.ToLower = "probationcompliancechanged" AndAlso x.Active).FirstOrDefault

            If Not docketcode Is Nothing Then
                Me.ProbationCase.CaseDockets.AddDocketCodeWithParseComplete(docketcode, e.PropertyName, ProbationCase, Me.CurrentCompliance)
            End If
        End If

    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Matches on ID rather than on the object reference, so a different instance with the same ID
    ''' finds the row. The scan starts at the first non-fixed row and stops at the first match. It
    ''' returns Nothing when pcomp is Nothing, when no row matches, or when fg is disposed or being
    ''' disposed.
    ''' </summary>
    Private Function GetRow(ByVal pcomp As cCaseCompliance) As Row
        Dim xComp As cCaseCompliance = Nothing
        Dim xrow As Row = Nothing

        If Bugoff() = True Then Return Nothing

        If Not pcomp Is Nothing Then
            For x As Integer = fg.Rows.Fixed To fg.Rows.Count - 1

                xComp = TryCast(fg.Rows(x).UserData, cCaseCompliance)

                If Not xComp Is Nothing AndAlso xComp.ID = pcomp.ID Then
                    xrow = fg.Rows(x)
                    Exit For
                End If
            Next
        End If

        Return xrow

    End Function

    Private Sub SetupDisplay()
        Me.LoadFG()
        Me.Dock = DockStyle.Fill

    End Sub

    Private Sub SetStyles()

        pdbDate.BorderStyle = BorderStyle.None

        fg.Cols(ecol.CreateDate).Editor = pdbDate

        fg.Cols(ecol.RequiredBy).Editor = pdbDate

        fg.Cols(ecol.CompleteDate).Editor = pdbDate

        fgChild.Cols(ecolChild.ReceivedDate).Editor = pdbDate
        fgChild.Cols(ecolChild.StartDate).Editor = pdbDate
        fgChild.Cols(ecolChild.EndDate).Editor = pdbDate

    End Sub

    Private Sub SetChildGrid()

        If Not Me.CurrentCompliance Is Nothing Then

            LoadFGChild(Me.CurrentCompliance.CaseComplianceRequiredAmounts)

        Else

            LoadFGChild(Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Returns True when fg is disposed or being disposed. Every method that touches fg checks this
    ''' first, so events that arrive late do nothing.
    ''' </summary>
    Private Function Bugoff() As Boolean

        If fg.IsDisposed OrElse fg.Disposing Then Return True

        Return False
    End Function

    Private Function BugoffChild() As Boolean

        If fgChild.IsDisposed OrElse fgChild.Disposing Then Return True

        Return False
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean

        If Bugoff() Then Return True

        ' Valid data rows run from Rows.Fixed to Count - 1. With one fixed row and Count 4,
        ' indexes 1 to 3 pass, while 0 and 4 are rejected.
        If index < fg.Rows.Fixed OrElse index >= fg.Rows.Count Then Return True

        Return False
    End Function

    Private Function IndexOutOfRangeChild(ByVal index As Integer) As Boolean

        If BugoffChild() Then Return True

        If index < fgChild.Rows.Fixed OrElse index >= fgChild.Rows.Count Then Return True

        Return False
    End Function

    Private Sub ClearFG()
        If Bugoff() Then
            Exit Sub
        End If

        ' UserData is cleared on every row, fixed ones included, before the count is cut back to
        ' the fixed rows.
        For x As Integer = 0 To fg.Rows.Count - 1

            fg.Rows(x).UserData = Nothing

        Next

        'always leave our fixed header row

        fg.Rows.Count = fg.Rows.Fixed

    End Sub

    Private Sub ClearFGChild()
        If BugoffChild() Then
            Exit Sub
        End If

        For x As Integer = 0 To fgChild.Rows.Count - 1
            fgChild.Rows(x).UserData = Nothing
        Next

        'always leave our fixed header row
        fgChild.Rows.Count = fgChild.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        Dim xrow As Row = Nothing
        Dim xcomp As cCaseCompliance = Nothing

        If Bugoff() Then
            Exit Sub
        End If

        ' Setting CurrentCompliance to Nothing also runs SetChildGrid, which calls
        ' LoadFGChild(Nothing); that empties fgChild and turns off its editing and the toolbar.
        ClearFG()
        ClearFGChild()
        Me.CurrentCompliance = Nothing

        If Not Compliances Is Nothing Then

            For x As Integer = 0 To Compliances.Count - 1

                xcomp = Compliances.ElementAt(x)

                ' Compliances with a RequiredAmount of zero or less are left out. For example, an
                ' amount of 0D is skipped and 25D is shown.
                If xcomp.RequiredAmount > 0D Then
                    xrow = fg.Rows.Add
                    xrow.UserData = xcomp

                    RefreshRow(xrow.Index)
                End If

            Next 'x
        End If

        If Not _parentProbationCase Is Nothing Then

            For x As Integer = 0 To _parentProbationCase.CaseCompliances.Count - 1

                xcomp = _parentProbationCase.CaseCompliances.ElementAt(x)

                ' A parent-case compliance is shown when it has both a positive CaseFeeID and a
                ' positive amount. For example, CaseFeeID 5 with amount 10 is shown, while
                ' CaseFeeID 0 appears only when the ShowAllParentProbationCaseCompliances setting
                ' is True.
                If (xcomp.CaseFeeID > 0 AndAlso xcomp.RequiredAmount > 0D) OrElse CourtGlobal.Globals.Settings.ShowAllParentProbationCaseCompliances = True Then
                    xrow = fg.Rows.Add
                    xrow.UserData = xcomp

                    RefreshRow(xrow.Index)
                End If

            Next x
        End If

        ' The row is first reset to -1. If fg has no data rows it stays at -1, and
        ' CurrentCompliance stays Nothing from the reset above.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then fg.Row = fg.Rows.Fixed

    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        Dim xrow As Row = Nothing
        Dim xcomp As cCaseCompliance = Nothing

        If IndexOutOfRange(index) = True Then Exit Sub

        xrow = fg.Rows(index)

        xcomp = TryCast(xrow.UserData, cCaseCompliance)

        If Not xcomp Is Nothing Then
            With xcomp
                ' Date.MinValue stands for an unset date, so it is written as Nothing and the cell
                ' shows blank.
                If .CreateDate > Date.MinValue Then
                    xrow(ecol.CreateDate) = .CreateDate
                Else
                    xrow(ecol.CreateDate) = Nothing
                End If

                If .RequiredBy > Date.MinValue Then
                    xrow(ecol.RequiredBy) = .RequiredBy
                Else
                    xrow(ecol.RequiredBy) = Nothing
                End If

                ' The description is looked up by ID when the ID is positive and known. Otherwise
                ' it is found by a trimmed, case-insensitive match on ComplianceTypeCode, and if
                ' neither works the cell is left empty.
                If .ComplianceTypeID > 0 AndAlso CourtGlobal.Globals.ComplianceTypes.Contains(.ComplianceTypeID) Then
                    xrow(ecol.ComplianceType) = CourtGlobal.Globals.ComplianceTypes.Item(.ComplianceTypeID).ComplianceTypeDescription
                ElseIf .ComplianceType.Trim.Length > 0 AndAlso (From x As cComplianceType In CourtGlobal.Globals.ComplianceTypes Where x.ComplianceTypeCode.Trim.ToLower = .ComplianceType.Trim.ToLower).FirstOrDefault() IsNot Nothing Then
                    xrow(ecol.ComplianceType) = (From x As cComplianceType In CourtGlobal.Globals.ComplianceTypes Where x.ComplianceTypeCode.Trim.ToLower = .ComplianceType.Trim.ToLower).FirstOrDefault().ComplianceTypeDescription
                Else
                    xrow(ecol.ComplianceType) = ""
                End If

                xrow(ecol.RequiredAmount) = .RequiredAmount
                ' The stored units code is shown as its description from the "ComplianceUnits"
                ' lookup group.
                xrow(ecol.RequiredUnits) = GetDescription(.RequiredUnits, "ComplianceUnits")
                xrow(ecol.RequiredBalance) = .RequiredBalance

                xrow(ecol.Comment) = .Comment

                xrow(ecol.Complete) = .Complete
                If .CompleteDate > Date.MinValue Then
                    xrow(ecol.CompleteDate) = .CompleteDate
                Else
                    xrow(ecol.CompleteDate) = Nothing
                End If

            End With

        End If
    End Sub

    Private Function GetDescription(ByVal code As String, ByVal lookupgroup As String) As String
        Dim xLookup As cLookup = Nothing
        Dim desc As String = String.Empty

        ' Returns empty when the code is empty or the group is blank. The code itself is compared
        ' exactly as given, with no trimming or case folding.
        If code.Length = 0 OrElse lookupgroup.Trim.Length = 0 Then
            Return desc
        End If

        xLookup = (From x As cLookup In CourtGlobal.Globals.Lookups Where x.LookupGroup = lookupgroup And x.Code = code).FirstOrDefault

        If Not xLookup Is Nothing Then
            desc = xLookup.Description
        End If

        Return desc

    End Function

    Private Sub LoadFGChild(ByVal pamounts As cCaseComplianceRequiredAmounts)
        Dim xrow As Row = Nothing
        Dim xamount As cCaseComplianceRequiredAmount = Nothing

        If BugoffChild() Then
            Exit Sub
        End If

        ' fgChild can be edited only when a compliance is selected and its CaseFeeID is not
        ' positive. The toolbar is enabled in step with this, so Add and Delete follow the same
        ' rule.
        fgChild.AllowEditing = Not Me.CurrentCompliance Is Nothing AndAlso Not Me.CurrentCompliance.CaseFeeID > 0

        utmMain.Enabled = fgChild.AllowEditing

        ClearFGChild()

        If Not pamounts Is Nothing Then
            For x As Integer = 0 To pamounts.Count - 1

                xamount = pamounts.ElementAt(x)
                xrow = fgChild.Rows.Add
                xrow.UserData = xamount

                RefreshRowChild(xrow.Index)
            Next
        End If

        fgChild.Row = -1
        If fgChild.Rows.Count > fgChild.Rows.Fixed Then fgChild.Row = fgChild.Rows.Fixed

    End Sub

    Private Sub RefreshRowChild(ByVal index As Integer)
        Dim xrow As Row = Nothing
        Dim xamount As cCaseComplianceRequiredAmount = Nothing

        ' The range check also returns True when fgChild is disposed or being disposed.
        If IndexOutOfRangeChild(index) = True Then Exit Sub

        xrow = fgChild.Rows(index)

        xamount = TryCast(xrow.UserData, cCaseComplianceRequiredAmount)

        If Not xamount Is Nothing Then
            With xamount
                If .ReceivedDate > Date.MinValue Then
                    xrow(ecolChild.ReceivedDate) = .ReceivedDate
                Else
                    xrow(ecolChild.ReceivedDate) = Nothing
                End If

                If .StartDate > Date.MinValue Then
                    xrow(ecolChild.StartDate) = .StartDate
                Else
                    xrow(ecolChild.StartDate) = Nothing
                End If

                If .EndDate > Date.MinValue Then
                    xrow(ecolChild.EndDate) = .EndDate
                Else
                    xrow(ecolChild.EndDate) = Nothing
                End If

                xrow(ecolChild.ReceivedAmount) = .ReceivedAmount

                xrow(ecolChild.Comment) = .Comment

            End With

        End If

    End Sub

#Region "GRID EVENT HANDLERS"
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If IndexOutOfRange(e.Row) = True Then Exit Sub

        ' Edits are written to CurrentCompliance, which is the row chosen through SelChange.
        If Me.CurrentCompliance Is Nothing Then Exit Sub

        Select Case e.Col

            Case ecol.RequiredAmount
                CurrentCompliance.RequiredAmount = CDecFromObj(fg.Rows(e.Row)(e.Col))

            ' Ticking Complete stamps the database's current time, but only when no date is
            ' already set. Unticking it clears the date back to Date.MinValue.
            Case ecol.Complete
                CurrentCompliance.Complete = CBoolFromObj(fg.Rows(e.Row)(e.Col))
                If CurrentCompliance.Complete = True Then
                    If CurrentCompliance.CompleteDate = Date.MinValue Then
                        CurrentCompliance.CompleteDate = CourtGlobal.Database.GetCurrentDateTime
                    End If
                Else
                    CurrentCompliance.CompleteDate = Date.MinValue
                End If

            Case ecol.CompleteDate
                CurrentCompliance.CompleteDate = CDateFromObj(fg.Rows(e.Row)(e.Col))
                ' Clearing the date makes CDateFromObj return Date.MinValue, which sets Complete
                ' to False. Any later date sets Complete to True.
                CurrentCompliance.Complete = CurrentCompliance.CompleteDate > Date.MinValue

        End Select

        ' The compliance is saved after any edit of fg that was not cancelled, whatever the
        ' column.
        If Not e.Cancel Then CurrentCompliance.Save()

    End Sub

    Private Sub fg_BeforeEdit1(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        Dim acceptable() As ecol = Nothing

        If IndexOutOfRange(e.Row) = True Then Exit Sub

        If Me.CurrentCompliance Is Nothing Then Exit Sub

        ReDim acceptable(2)

        acceptable(0) = ecol.RequiredAmount

        acceptable(1) = ecol.Complete

        acceptable(2) = ecol.CompleteDate

        ' Only RequiredAmount, Complete and CompleteDate can be edited, and none of them can be
        ' when the compliance has a positive CaseFeeID.
        e.Cancel = CurrentCompliance.CaseFeeID > 0 OrElse Not acceptable.Contains(CType(e.Col, ecol))

    End Sub

    Private Sub fg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.SelChange
        Dim baseitem As cCaseCompliance = Nothing

        If IndexOutOfRange(fg.Row) = True Then Exit Sub

        baseitem = TryCast(fg.Rows(fg.Row).UserData, cCaseCompliance)

        ' A row whose UserData is not a compliance leaves the current selection unchanged.
        If Not baseitem Is Nothing Then
            Me.CurrentCompliance = baseitem
        End If

    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgChild.BeforeEdit
        Dim camount As cCaseComplianceRequiredAmount = Nothing

        If Me.IndexOutOfRangeChild(e.Row) = True Then Exit Sub

        ' The shared date editor is seeded with the stored date before editing begins. An unset
        ' date is passed in as Date.MinValue.
        camount = TryCast(fgChild.Rows(fgChild.Row).UserData, cCaseComplianceRequiredAmount)

        If Not camount Is Nothing Then
            Select Case e.Col
                Case 1 '.ReceivedDate
                    pdbDate.Value = camount.ReceivedDate
                Case 2 '.StartDate
                    pdbDate.Value = camount.StartDate
                Case 3 '.EndDate
                    pdbDate.Value = camount.EndDate
            End Select
        End If

    End Sub

    Private Sub fgChild_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgChild.AfterEdit
        Dim camount As cCaseComplianceRequiredAmount = Nothing

        If Me.IndexOutOfRangeChild(e.Row) = True Then Exit Sub

        camount = TryCast(fgChild.Rows(fgChild.Row).UserData, cCaseComplianceRequiredAmount)

        If Not camount Is Nothing Then
            With camount
                Select Case e.Col

                    Case 1 '.ReceivedDate
                        .ReceivedDate = CDateFromObj(fgChild.Rows(fgChild.Row).Item(1))
                    Case 2 '.StartDate
                        .StartDate = CDateFromObj(fgChild.Rows(fgChild.Row).Item(2))
                    Case 3 '.EndDate
                        .EndDate = CDateFromObj(fgChild.Rows(fgChild.Row).Item(3))
                    Case 4 '.ReceivedAmount
                        .ReceivedAmount = CDecFromObj(fgChild.Rows(fgChild.Row).Item(4))
                    Case 5 '.Comment
                        .Comment = CStrFromObj(fgChild.Rows(fgChild.Row).Item(5))
                End Select

                ' The amount is saved after every edit, including edits to columns that the Select
                ' does not handle.
                .Save()

            End With
        End If

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Tool keys are compared in lower case, so "Add" and "ADD" both match.
        Select Case e.Tool.Key.ToLower
            Case "add"
                AddAmount()
            Case "delete"
                DeleteAmount()
        End Select

    End Sub

    Private Sub AddAmount()
        Dim xAmount As cCaseComplianceRequiredAmount = Nothing
        Dim xrow As Row = Nothing

        ' Nothing is added unless a collection is loaded and a compliance is selected.
        If Me.Compliances Is Nothing OrElse Me.CurrentCompliance Is Nothing OrElse Me.Bugoff Then Exit Sub

        ' The new amount is created inside the selected compliance's own collection, and its row
        ' is added to fgChild directly instead of reloading fgChild. The whole Compliances
        ' collection is then saved before the row is filled.
        xAmount = Me.CurrentCompliance.CaseComplianceRequiredAmounts.CreateNew

        xrow = fgChild.Rows.Add

        xrow.UserData = xAmount

        Me.Compliances.Save()

        Me.RefreshRowChild(xrow.Index)

    End Sub

    Private Sub DeleteAmount()
        Dim xrow As Row = Nothing
        Dim xAmount As cCaseComplianceRequiredAmount = Nothing

        If Me.Compliances Is Nothing OrElse Me.CurrentCompliance Is Nothing OrElse Me.Bugoff Then Exit Sub

        If Me.IndexOutOfRangeChild(fgChild.Row) = True Then Exit Sub

        ' Choosing No cancels the delete. Only the row that is selected in fgChild is affected.
        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        xrow = fgChild.Rows(fgChild.Row)

        xAmount = TryCast(xrow.UserData, cCaseComplianceRequiredAmount)

        If Not xAmount Is Nothing Then
            ' The business object is deleted first, then its row is removed from fgChild, and then
            ' the collection is saved.
            xAmount.Delete(True)
            fgChild.Rows.Remove(xrow)

            Me.Compliances.Save()
        End If
    End Sub
#End Region

#End Region

#Region "Public Methods"
    Public Overrides Sub RefreshControl(ByVal pCase As SharedRemoting.FENRIZABaseClassItem)

        ' A cCase loads its own CaseCompliances. Any other item clears fg, and either way the
        ' Compliances setter saves the outgoing collection when it is a different instance.
        If TypeOf pCase Is cCase Then

            MyBase.RefreshControl(pCase)

            Me.Compliances = CType(pCase, cCase).CaseCompliances

        Else

            MyBase.RefreshControl(Nothing)

            Me.Compliances = Nothing

        End If

    End Sub

#End Region

End Class
