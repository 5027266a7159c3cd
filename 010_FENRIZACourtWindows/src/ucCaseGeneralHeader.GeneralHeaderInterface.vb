' Binds a case to the general-header control and keeps its controls in step with that case. The
' constructor caches the open date and caps the file-date picker. Assigning CaseObject saves the
' outgoing case, rebinds, sets field visibility and the appeal panel, then refreshes. The _loading
' flag stays True while a case is swapped. Reopen events from the bound case are re-raised to
' listeners, and the jurisdiction picker's read-only state is recomputed when the base applies
' read-only.
Imports FENRIZA.ShortCuts
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.Globals.enumBusinessObject
Imports CourtGlobal.DataLayer
Imports FENRIZALib

Partial Class ucCaseGeneralHeader
    Inherits DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader

#Region "Controls"
#End Region

#Region "Internal Class Variables"
    Private _loading As Boolean = True
    Dim mbloading As Boolean = False
    Private _subType As String = String.Empty
    Private _adjustingReopenReason As Boolean = False
#End Region

#Region "Class Initialization"
    Public Sub New(ByVal pcCase As cCase)
        MyBase.New(pcCase)

        InitializeComponent()

        _CaseOpenDateCache = pcCase.CaseOpenDate
        Call SetAlertText()

        ' The cap is the server's date plus one day and one second, so a file date up to the next
        ' day is allowed.
        pdbFileDate.MaxDate = CDateFromObj(DateAdd(DateInterval.Second, 1, DateAdd(DateInterval.Day, 1, CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.Date)))

        If pcCase.TotalCase Then
            chkTotalCase.Visible = True
        End If

    End Sub
#End Region

#Region "Events"

#End Region

#Region "General Header Interface"
    Private Property SubType() As String Implements IGeneralHeader.SubType
        Get
            Return _subType
        End Get
        Set(ByVal Value As String)
            ' SetFields runs on every assignment, even when the value is unchanged.
            _subType = Value
            SetFields()
        End Set
    End Property

    Public Property CaseObject() As cCase Implements IGeneralHeader.CaseObject
        Get
            Return ClassObject
        End Get
        Set(ByVal Value As cCase)
            _loading = True

            ' The outgoing case is saved before it is replaced, so its pending edits are kept.
            If Not ClassObject Is Nothing Then ClassObject.Save()
            ClassObject = Value

            ' _case handles CaseReopened, so assigning it moves that event subscription to the new
            ' case.
            _case = Value

            If Not _case Is Nothing Then

                Dim dTimeServer As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime

                _CaseOpenDateCache = _case.CaseOpenDate

                ' A future open date lifts the picker cap to that date so it can be shown.
                ' Otherwise the server date is the cap, which is tighter than the constructor's
                ' cap.
                If _case.CaseOpenDate > dTimeServer.Date Then
                    pdbFileDate.MaxDate = _case.CaseOpenDate.Date
                Else
                    pdbFileDate.MaxDate = dTimeServer.Date
                End If

                tip.ToolTipTitle = "Uniform Case #"
                tip.SetToolTip(picHelp, CaseObject.UniformCaseNumber)

                SetReOpenReasonLookup()

                Dim oFD As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationStartDate", "tblCase")
                If Not oFD Is Nothing Then
                    ProbationStartLabel.Visible = oFD.FieldVisible
                    pdbProbationStartDate.Visible = oFD.FieldVisible
                End If

                oFD = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName("ProbationEndDate", "tblCase")
                If Not oFD Is Nothing Then
                    ProbationEndLabel.Visible = oFD.FieldVisible
                    pdbProbationEndDate.Visible = oFD.FieldVisible
                End If

                ' _loading is cleared only on this branch. After ClearData for Nothing it stays
                ' True.
                _loading = False

                Call Refresh()

                ' Lower-tribunal court types show the appeal panel in front, and all others hide
                ' it behind.
                If CaseObject.CourtTypePresentation.LowerTribunal Then
                    pnlAppeal.Visible = True
                    pnlAppeal.BringToFront()
                Else
                    pnlAppeal.Visible = False
                    pnlAppeal.SendToBack()
                End If

            Else

                Call ClearData()

            End If

        End Set
    End Property

    Private Sub HandleCaseReopened(ByVal sender As FENRIZA.Court.Business.cCaseReopen, ByVal e As System.EventArgs) Handles _case.CaseReopened
        RaiseEvent CaseReopened(sender, e)
    End Sub

    Private Sub ucCaseGeneralHeader_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        '' DO NOT COMMENT OUT!!!!!
        'Wasn't able to find successful way to dispose of delegates on parent.
        ' Will need to find way to unsubscribe from subscribed delegates if check off of these from code/FxCop analysis. Will need to find how to dispose parent delegate subscribers

    End Sub

    Private Sub ucCaseGeneralHeader_ReadOnlyBeingSet(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.ReadOnlyBeingSetEventArgs) Handles MyBase.ReadOnlyBeingSet
        If e.ActiveControl Is pttJurisdiction Then
            ' Jurisdiction is editable only with a bound case, not read-only, a set court type,
            ' and no default jurisdiction on that court type. e.ReadOnly then mirrors the enabled
            ' state.
            e.ActiveControl.Enabled = (Not CaseObject Is Nothing AndAlso Not e.ReadOnly AndAlso CaseObject.CourtTypeID <> 0 AndAlso CaseObject.CourtType.DefaultJurisdictionID = 0)
            e.ReadOnly = Not e.ActiveControl.Enabled
        End If
    End Sub
#End Region

End Class
